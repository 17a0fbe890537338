' Maps field names to fixed, non-consecutive integer codes compared by equality; only
' AM_X_POSITION to AM_ROTATION (177 to 180) and AM_ROUGH to AM_FINISH (337 to 339) run
' consecutively.
Namespace VISICAD
<System.Runtime.InteropServices.TypeIdentifier("ed52f103-2cb3-11d0-8c6f-00aa0048e5cc", "VISICAD.VDC_AM_FIELDS")> Public Enum VDC_AM_FIELDS As Integer
	AM_DESCRIPTION = 37
	AM_MATERIAL = 38
	AM_TREATMENT = 39
	AM_SHAPE = 43
	AM_DIMENSIONS = 44
	AM_STOCK = 45
	AM_OVERSIZE = 46
	AM_ORIGIN = 47
	AM_SUPPLIER = 65
	AM_PRICE = 71
	AM_CODE = 72
	AM_X_POSITION = 177
	AM_Y_POSITION = 178
	AM_Z_POSITION = 179
	AM_ROTATION = 180
	AM_NOTE = 214
	AM_ROUGH = 337
	AM_SEMIFINISH = 338
	AM_FINISH = 339
End Enum
End Namespace
