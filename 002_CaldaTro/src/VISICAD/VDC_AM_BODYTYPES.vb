' Names body type codes as single bits 256 to 4096, so they combine with Or: AM_BODY_MOULD Or
' AM_BODY_ELECTRODE = 2560.
Namespace VISICAD
''' <summary>
''' TypeIdentifier ties this enum, by GUID and name, to the same-named COM type for type
''' equivalence.
''' </summary>
<System.Runtime.InteropServices.TypeIdentifier("ed52f103-2cb3-11d0-8c6f-00aa0048e5cc", "VISICAD.VDC_AM_BODYTYPES")> Public Enum VDC_AM_BODYTYPES As Integer
	AM_BODY_OTHER = 256
	AM_BODY_MOULD = 512
	AM_BODY_PROGRESS = 1024
	AM_BODY_ELECTRODE = 2048
	AM_BODY_HOLDER = 4096
End Enum
End Namespace
