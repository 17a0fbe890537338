' Gives fixed names to the numeric codes of a CAD interface, grouped by prefix: unit factors,
' element type codes, search bit masks, key codes, geometry operation selectors, style and text
' options, surface and attribute classes, command identifiers and event numbers. Nothing here
' computes or holds state; each value is fixed at compile time and substituted wherever the name
' is used. Most families are counted values compared with = or Select Case, while the SEARCH_
' family are single bits combined with Or and tested with And. Values repeat across families, so a
' number only has meaning together with the family it was taken from.
Option Strict Off
Option Explicit On
Namespace CaldaTro
''' <summary>
''' Members of a VB Module are shared and promoted to the enclosing namespace, so code inside
''' CaldaTro can write DB_ARC without the cadImport prefix.
''' </summary>
Module cadImport
    ''' <summary>
    ''' Rounded to 15 significant digits, so it differs from Math.PI in the last places; 180 degrees
    ''' times PI / 180 gives exactly this value rather than Math.PI.
    ''' </summary>
    Public Const PI As Double = 3.14159265358979
    ''' <summary>
    ''' Factor from millimetres to metres: 250 mm * MM_MT = 0.25 m, and dividing by it converts
    ''' back.
    ''' </summary>
    Public Const MM_MT As Double = 0.001
    ''' <summary>
    ''' Metres per inch, equal to 25.4 * MM_MT; 10 in * IN_MT = 0.254 m.
    ''' </summary>
    Public Const IN_MT As Double = 0.0254
    ''' <summary>
    ''' MU_MM and MU_INCH are unit selector codes, not conversion factors; the factor for the chosen
    ''' unit is MM_MT or IN_MT.
    ''' </summary>
    Public Const MU_MM As Short = 0
    Public Const MU_INCH As Short = 1
    ''' <summary>
    ''' Flag values 1 and 0 held as Short; converting a VB Boolean True to Short gives -1, not
    ''' V_TRUE, so a Boolean needs an explicit mapping before it is compared with these.
    ''' </summary>
    Public Const V_TRUE As Short = 1
    Public Const V_FALSE As Short = 0
    ''' <summary>
    ''' Consecutive values rather than bits, so Or-ing two of them, e.g. DRAW_XOR Or DRAW_DYNAMIC =
    ''' 3, yields no named mode.
    ''' </summary>
    Public Const DRAW_NORMAL As Short = 0
    Public Const DRAW_XOR As Short = 1
    Public Const DRAW_DYNAMIC As Short = 2
    ''' <summary>
    ''' Codes 0, 4, 5 and 6 with 1 to 3 unnamed, so these can only be checked by equality against
    ''' the names, not by range.
    ''' </summary>
    Public Const VCAD_COMMERCIAL As Short = 0
    Public Const VCAD_EVALUATION As Short = 4
    Public Const VCAD_SALES As Short = 5
    Public Const VCAD_NODONGLE As Short = 6
    ''' <summary>
    ''' Element type codes are unique but sparse (1 to 5, 10 to 12, 14 to 16, 19, 20, 26), so a loop
    ''' over a numeric range would hit values with no name here.
    ''' </summary>
    Public Const DB_POINT As Short = 1
    Public Const DB_SEGMENT As Short = 2
    Public Const DB_LINE As Short = 3
    Public Const DB_CIRCLE As Short = 4
    Public Const DB_ARC As Short = 5
    Public Const DB_PROFILE As Short = 10
    Public Const DB_GROUP As Short = 11
    Public Const DB_SYMBOL As Short = 12
    Public Const DB_TEXT As Short = 14
    Public Const DB_DIMENSION As Short = 15
    Public Const DB_SOLID As Short = 16
    Public Const DB_BSPLINE As Short = 19
    Public Const DB_POLYLINE As Short = 20
    Public Const DB_POINTSET As Short = 26
    ''' <summary>
    ''' Given as a single literal rather than built from the flags below, so adding or changing a
    ''' flag does not change this mask.
    ''' </summary>
    Public Const SEARCH_ALL As Integer = 392950589
    ''' <summary>
    ''' Each flag from here on sets a single bit, so kinds combine by Or and are tested with And:
    ''' SEARCH_POINT Or SEARCH_LINE = 1 + 4 = 5, and 5 And SEARCH_SEGM = 0 shows segments are not
    ''' included.
    ''' </summary>
    Public Const SEARCH_POINT As Integer = 1
    Public Const PICK_CREATEPOINT As Integer = 2
    Public Const SEARCH_LINE As Integer = 4
    Public Const SEARCH_SEGM As Integer = 8
    Public Const SEARCH_CIRCLE As Integer = 16
    Public Const SEARCH_ARC As Integer = 32
    Public Const SEARCH_ORIGINS As Integer = 64
    Public Const SEARCH_PROFILE As Integer = 256
    Public Const SEARCH_BSPLINE As Integer = 512
    Public Const SEARCH_SOLID As Integer = 4096
    Public Const SEARCH_GROUP As Integer = 8192
    Public Const SEARCH_SYMBOL As Integer = 16384
    Public Const SEARCH_SOLIDGROUP As Integer = 32768
    Public Const SEARCH_TEXT As Integer = 65536
    Public Const SEARCH_DIM As Integer = 131072
    Public Const SEARCH_POLYLINE As Integer = 2097152
    Public Const SEARCH_MESH As Integer = 4194304
    Public Const SEARCH_MACH As Integer = 16777216
    Public Const SEARCH_DIRECTION As Integer = 33554432
    Public Const SEARCH_POINTSET As Integer = 67108864
    Public Const SEARCH_HATCH As Integer = 268435456
    Public Const SEARCH_EDGE As Integer = 536870912
    Public Const SEARCH_FACE As Integer = 1073741824
    ''' <summary>
    ''' Bit 31 of a 32-bit Integer is the sign bit, so this flag is written as -2147483648 and any
    ''' mask containing it is negative; test it with And, not with a comparison to zero.
    ''' </summary>
    Public Const SEARCH_SHEET As Integer = -2147483648
    ''' <summary>
    ''' SEARCH_PARENT has the same value 512 (bit 9) as SEARCH_BSPLINE, so a mask with that bit set
    ''' passes an And test for either name.
    ''' </summary>
    Public Const SEARCH_PARENT As Integer = 512
    Public Const SEARCH_CHILD As Integer = 1024
    ''' <summary>
    ''' Values match the Windows virtual-key codes for Shift, Ctrl, Alt, Pause and Esc, written in
    ''' hex; &amp;H1B is 27.
    ''' </summary>
    Public Const VK_SHIFT As Integer = &H10
    Public Const VK_CONTROL As Integer = &H11
    Public Const VK_ALT As Integer = &H12
    Public Const VK_PAUSE As Integer = &H13
    Public Const VK_ESCAPE As Integer = &H1B
    ''' <summary>
    ''' Consecutive codes 0 to 13 with no gaps and LTYPE_NULL at 0, so a range check of 0 to 13
    ''' accepts exactly the named kinds.
    ''' </summary>
    Public Const LTYPE_NULL As Short = 0
    Public Const LTYPE_ATTR As Short = 1
    Public Const LTYPE_DBKEY As Short = 2
    Public Const LTYPE_DOUBLE As Short = 3
    Public Const LTYPE_VPOINT As Short = 4
    Public Const LTYPE_ATTELE As Short = 5
    Public Const LTYPE_ELEM As Short = 6
    Public Const LTYPE_BODY As Short = 7
    Public Const LTYPE_FACE As Short = 8
    Public Const LTYPE_LOOP As Short = 9
    Public Const LTYPE_EDGE As Short = 10
    Public Const LTYPE_VERTEX As Short = 11
    Public Const LTYPE_VECTOR As Short = 12
    Public Const LTYPE_SOLID_GROUP As Short = 13
    ''' <summary>
    ''' Line style codes 0 to 6, solid at 0.
    ''' </summary>
    Public Const V_STY_SOLID As Short = 0
    Public Const V_STY_DASH As Short = 1
    Public Const V_STY_DOT As Short = 2
    Public Const V_STY_DASHDOT As Short = 3
    Public Const V_STY_DASHDOTDOT As Short = 4
    Public Const V_STY_ZIGZAG As Short = 5
    Public Const V_STY_IRREGULAR As Short = 6
    ''' <summary>
    ''' Codes 0 to 8 with V_TS_NULL at 0; each doubled form has its own value (V_TS_2OPEN_ARROW = 3)
    ''' rather than a bit added to the single form (V_TS_OPEN_ARROW = 1).
    ''' </summary>
    Public Const V_TS_NULL As Short = 0
    Public Const V_TS_OPEN_ARROW As Short = 1
    Public Const V_TS_CLOSE_ARROW As Short = 2
    Public Const V_TS_2OPEN_ARROW As Short = 3
    Public Const V_TS_2CLOSE_ARROW As Short = 4
    Public Const V_TS_BOX As Short = 5
    Public Const V_TS_CIRCLE As Short = 6
    Public Const V_TS_ARCHITECTURAL As Short = 7
    Public Const V_TS_2ARCHITECTURAL As Short = 8
    ''' <summary>
    ''' Codes run from -2 to 2 with LOG_DEP_NULL at 0, so the sign alone separates the two negative
    ''' kinds from the two positive ones.
    ''' </summary>
    Public Const LOG_DEP_SYMBOL As Short = -2
    Public Const LOG_DEP_SINGLE As Short = -1
    Public Const LOG_DEP_NULL As Short = 0
    Public Const LOG_DEP_CHILD As Short = 1
    Public Const LOG_DEP_PARENT As Short = 2
    ''' <summary>
    ''' Angle unit selectors: with ANG_DEG a quarter turn is 90, with ANG_RAD the same quarter turn
    ''' is PI / 2, about 1.5708.
    ''' </summary>
    Public Const ANG_DEG As Short = 0
    Public Const ANG_RAD As Short = 1
    ''' <summary>
    ''' Operation selector codes from 0 to 131 with VGEO_NULL at 0; they are distinct whole numbers,
    ''' not bits, so two cannot be combined into one value.
    ''' </summary>
    Public Const VGEO_NULL As Short = 0
    Public Const VGEO_SEGPOINTSEG As Short = 1
    Public Const VGEO_SEGCIRCLESEG As Short = 2
    Public Const VGEO_SEGLINESEG As Short = 3
    Public Const VGEO_SEGPOINTLINE As Short = 4
    Public Const VGEO_SEGCIRCLELINE As Short = 5
    Public Const VGEO_SEGARCLINE As Short = 6
    Public Const VGEO_SEGARCSEG As Short = 7
    Public Const VGEO_SEGCIRCLECIRCLE As Short = 8
    Public Const VGEO_SEGPOINTCIRCLE As Short = 9
    Public Const VGEO_SEGPARAPOINTSEG As Short = 10
    Public Const VGEO_SEGPARASEGTANGCIRCLE As Short = 11
    Public Const VGEO_SEGPARASEGDIST As Short = 12
    Public Const VGEO_CIRCLEPOINTCIRCLE As Short = 13
    Public Const VGEO_CIRCLEPOINTLINE As Short = 14
    Public Const VGEO_CIRCLEPOINTPOINT As Short = 15
    Public Const VGEO_CIRCLEPOINTPOINTPOINT As Short = 16
    Public Const VGEO_ARCPOINTSTARTEND As Short = 17
    Public Const VGEO_ARCDIAPOINTPOINT As Short = 18
    Public Const VGEO_SEGPOINTSEGANG As Short = 19
    Public Const VGEO_CIRCLECIRCLERADIUS As Short = 20
    Public Const VGEO_CIRCLELINERADIUS As Short = 21
    Public Const VGEO_CIRCLELINELINERADIUS As Short = 22
    Public Const VGEO_CIRCLEPOINTPOINTRADIUS As Short = 23
    Public Const VGEO_CIRCLEPOINTRADIUSCIRCLE As Short = 24
    Public Const VGEO_CIRCLEPOINTRADIUSLINE As Short = 25
    Public Const VGEO_FILLET As Short = 26
    Public Const VGEO_CIRCLEPOINTRADIUSSPLINE As Short = 27
    Public Const VGEO_CIRCLELINERADIUSSPLINE As Short = 28
    Public Const VGEO_CIRCLECIRCLERADIUSSPLINE As Short = 29
    Public Const VGEO_CIRCLERADIUSSPLINESPLINE As Short = 30
    Public Const VGEO_CIRCLEELEMELEMELEM As Short = 31
    Public Const VGEO_INTERSECTIONLINELINE As Short = 32
    Public Const VGEO_INTERSECTIONLINESEG As Short = 33
    Public Const VGEO_INTERSECTIONSEGLINE As Short = 34
    Public Const VGEO_INTERSECTIONSEGSEG As Short = 35
    Public Const VGEO_INTERSECTIONLINECIRCLE As Short = 36
    Public Const VGEO_INTERSECTIONSEGCIRCLE As Short = 37
    Public Const VGEO_INTERSECTIONPOINTCIRCLE As Short = 38
    Public Const VGEO_INTERSECTIONLINEARC As Short = 39
    Public Const VGEO_INTERSECTIONSEGARC As Short = 40
    Public Const VGEO_INTERSECTIONPOINTARC As Short = 41
    Public Const VGEO_INTERSECTIONCIRCLECIRCLE As Short = 42
    Public Const VGEO_INTERSECTIONCIRCLEARC As Short = 43
    Public Const VGEO_INTERSECTIONARCARC As Short = 44
    Public Const VGEO_CONVERTSEGLINE As Short = 45
    Public Const VGEO_CONVERTARCCIRCLE As Short = 46
    ''' <summary>
    ''' Numbering skips 47 between VGEO_CONVERTARCCIRCLE and this entry, so 47 has no name here.
    ''' </summary>
    Public Const VGEO_PROJECTPOINTONELEM As Short = 48
    Public Const VGEO_PROJECTPOINTONVECT As Short = 49
    Public Const VGEO_PROJECTPOINTONARC As Short = 50
    Public Const VGEO_POINTINSEGMEXT As Short = 51
    Public Const VGEO_POINTINARCEXT As Short = 52
    Public Const VGEO_POINTINCIRCLEEXT As Short = 53
    Public Const VGEO_POINTPARAMETRICPP As Short = 54
    Public Const VGEO_ARCANGLE As Short = 55
    Public Const VGEO_ARCLENGTH As Short = 56
    Public Const VGEO_DISTPP As Short = 57
    Public Const VGEO_DISTPL As Short = 58
    Public Const VGEO_DISTLL As Short = 59
    Public Const VGEO_DISTLC As Short = 60
    Public Const VGEO_SEGMTOSPLINE As Short = 61
    Public Const VGEO_CIRCLETOSPLINE As Short = 62
    Public Const VGEO_ARCTOSPLINE As Short = 63
    Public Const VGEO_SWAPSPLINE As Short = 64
    Public Const VGEO_ELEMTOSPLINE As Short = 65
    Public Const VGEO_DISTPS As Short = 66
    Public Const VGEO_DISTSS As Short = 67
    Public Const VGEO_DISTLA As Short = 68
    Public Const VGEO_DISTSC As Short = 69
    Public Const VGEO_DISTSA As Short = 70
    Public Const VGEO_INTERSECTIONLINESOLID As Short = 71
    Public Const VGEO_INTERSECTIONSEGSOLID As Short = 72
    Public Const VGEO_SEGARCARC As Short = 73
    Public Const VGEO_SEGPOINTARC As Short = 74
    Public Const VGEO_SEGPARASEGTANGARC As Short = 75
    Public Const VGEO_CIRCLEPOINTARC As Short = 76
    Public Const VGEO_CIRCLEPOINTSEG As Short = 77
    Public Const VGEO_CIRCLESEGRADIUS As Short = 78
    Public Const VGEO_CIRCLESEGSEGRADIUS As Short = 79
    Public Const VGEO_CIRCLEPOINTRADIUSARC As Short = 80
    Public Const VGEO_CIRCLEPOINTRADIUSSEG As Short = 81
    Public Const VGEO_CIRCLESEGSPLINE As Short = 82
    Public Const VGEO_ARCLINELINERADIUS As Short = 83
    Public Const VGEO_ARCSEGSEGRADIUS As Short = 84
    Public Const VGEO_NVECTORPP As Short = 85
    Public Const VGEO_PROJECTPOINTONTOPLANE As Short = 86
    Public Const VGEO_VECTORANGLE As Short = 87
    Public Const VGEO_VECTORAXB As Short = 88
    Public Const VGEO_NVECTORAXB As Short = 89
    Public Const VGEO_VECTORADOTB As Short = 90
    Public Const VGEO_VECTORADD As Short = 91
    Public Const VGEO_VECTORSUB As Short = 92
    Public Const VGEO_VECTORORIENTATION As Short = 93
    Public Const VGEO_VECTORNORMALISE As Short = 94
    Public Const VGEO_VECTORMODULUS As Short = 95
    Public Const VGEO_VECTORPP As Short = 96
    Public Const VGEO_NVECTORPL As Short = 97
    Public Const VGEO_VECTORPL As Short = 98
    Public Const VGEO_NVECTORROTATE As Short = 99
    Public Const VGEO_VECTORROTATE As Short = 100
    Public Const VGEO_VECTORMUL As Short = 101
    Public Const VGEO_NVECTORTANGENTC As Short = 102
    Public Const VGEO_VECTORANGLELPL As Short = 103
    Public Const VGEO_ARCANGLEEX As Short = 104
    Public Const VGEO_VOFR As Short = 105
    Public Const VGEO_MOFI As Short = 106
    Public Const VGEO_COFG As Short = 107
    Public Const VGEO_XSECTAREA As Short = 108
    Public Const VGEO_BOUNDINGBOX As Short = 109
    Public Const VGEO_PRODOFINERTIA As Short = 110
    Public Const VGEO_PROFILEOFFSET As Short = 111
    Public Const VGEO_MINIMUMDISTANCE As Short = 112
    Public Const VGEO_PROJECTELFOLLOWVECTOR As Short = 113
    Public Const VGEO_PLANEFROMELEMENTLIST As Short = 114
    Public Const VGEO_PROJECTPOINTONTOSPLINE As Short = 115
    Public Const VGEO_FRENETFRAME As Short = 116
    Public Const VGEO_WRAP As Short = 117
    Public Const VGEO_CONVERTTOBSPLINE As Short = 118
    Public Const VGEO_CONCATENATE As Short = 119
    Public Const VGEO_ELEMENTBYLAYER As Short = 120
    Public Const VGEO_REVERSEELEMENT As Short = 121
    Public Const VGEO_QUICKPROFILE As Short = 122
    Public Const VGEO_ELEMENTSPLIT As Short = 123
    Public Const VGEO_POINTISATSTART As Short = 124
    Public Const VGEO_ADVANCEDPROFILEOFFSET As Short = 125
    Public Const VGEO_INTERSECTIONCURVECURVEPHYS As Short = 126
    Public Const VGEO_INTERSECTIONCURVECURVE As Short = 127
    Public Const VGEO_INTERSECTIONCURVEFACE As Short = 128
    Public Const VGEO_FORCEELEMENTSTANGENCY As Short = 129
    Public Const VGEO_ELEMENTBYPAGE As Short = 130
    Public Const VGEO_TRIMTWOELEMENTSATINTERSECTION As Short = 131
    ''' <summary>
    ''' Only 0 and 2 are defined, so a value of 1 matches neither name.
    ''' </summary>
    Public Const BLEND_ON_CORNERS As Short = 0
    Public Const NO_BLEND_ON_CORNERS As Short = 2
    ''' <summary>
    ''' Classification codes 0 to 2, ordered outside, periphery, inside.
    ''' </summary>
    Public Const POINT_OUTSIDE As Short = 0
    Public Const POINT_ON_PHERIPHERY As Short = 1
    Public Const POINT_INSIDE As Short = 2
    ''' <summary>
    ''' ANTIPARALLEL = -1 and PARALLEL = 1 differ only in sign, so Math.Abs gives 1 for both; 0 has
    ''' no name in this group.
    ''' </summary>
    Public Const ANTIPARALLEL As Short = -1
    Public Const PARALLEL As Short = 1
    Public Const PERPENDICULAR As Short = 2
    Public Const OBLIQUE As Short = 3
    ''' <summary>
    ''' Fill mode codes 1 to 3; 0 is not named.
    ''' </summary>
    Public Const GAP_FILL_ROUND As Short = 1
    Public Const GAP_FILL_LINEAR As Short = 2
    Public Const GAP_FILL_NATURAL As Short = 3
    ''' <summary>
    ''' These start at 0 while the style codes below start at 1, so VDIM_RADIAL and VDIM_ST_ISO
    ''' share the value 1 and are told apart only by their family.
    ''' </summary>
    Public Const VDIM_LINEAR As Short = 0
    Public Const VDIM_RADIAL As Short = 1
    Public Const VDIM_DIAMETRAL As Short = 2
    Public Const VDIM_ST_ISO As Short = 1
    Public Const VDIM_ST_ANSI As Short = 2
    ''' <summary>
    ''' Shape, knot and convexity codes sit in separate hundreds (8700s, 8500s, 8600s), so a value
    ''' identifies its family: 8703 can only be VSD_SHAPE_CYLINDRICAL among these.
    ''' </summary>
    Public Const VSD_SHAPE_UNDEFINED As Short = 8700
    Public Const VSD_SHAPE_ARBITRARY As Short = 8701
    Public Const VSD_SHAPE_PLANAR As Short = 8702
    Public Const VSD_SHAPE_CYLINDRICAL As Short = 8703
    Public Const VSD_SHAPE_CONICAL As Short = 8704
    Public Const VSD_SHAPE_SPHERICAL As Short = 8705
    Public Const VSD_SHAPE_TOROIDAL As Short = 8706
    Public Const VSD_SHAPE_REVOLVED As Short = 8707
    Public Const VSD_SHAPE_RULED As Short = 8708
    Public Const VSD_SHAPE_GEN_CONE As Short = 8709
    Public Const VSD_SHAPE_QUADRIC As Short = 8710
    Public Const VSD_SHAPE_SWEPT As Short = 8711
    ''' <summary>
    ''' Knot codes 8500 to 8505, with the undefined case first.
    ''' </summary>
    Public Const VSD_KNOT_UNDEFINED As Short = 8500
    Public Const VSD_KNOT_NON_UNIFORM As Short = 8501
    Public Const VSD_KNOT_UNIFORM As Short = 8502
    Public Const VSD_KNOT_QUASI_UNIFORM As Short = 8503
    Public Const VSD_KNOT_PIECEWISE_BEZIER As Short = 8504
    Public Const VSD_KNOT_BEZIER_ENDS As Short = 8505
    ''' <summary>
    ''' Convexity codes 8600 to 8603; VSD_CONVEXITY_NOT_TESTED at 8600 is distinct from
    ''' VSD_CONVEXITY_ARBITRARY at 8601.
    ''' </summary>
    Public Const VSD_CONVEXITY_NOT_TESTED As Short = 8600
    Public Const VSD_CONVEXITY_ARBITRARY As Short = 8601
    Public Const VSD_CONVEXITY_CONVEX As Short = 8602
    Public Const VSD_CONVEXITY_CONCAVE As Short = 8603
    ''' <summary>
    ''' Surface type codes 4001 to 4011 with no gaps.
    ''' </summary>
    Public Const FT_SURFPLANE As Short = 4001
    Public Const FT_SURFCYL As Short = 4002
    Public Const FT_SURFCONIC As Short = 4003
    Public Const FT_SURFSPHERIC As Short = 4004
    Public Const FT_SURFTOROID As Short = 4005
    Public Const FT_SURFBSURF As Short = 4006
    Public Const FT_SURFBLEND As Short = 4007
    Public Const FT_SURFOFFSET As Short = 4008
    Public Const FT_SURFSWEPT As Short = 4009
    Public Const FT_SURFSWUNG As Short = 4010
    Public Const FT_SURFFOREIGN As Short = 4011
    ''' <summary>
    ''' Command identifiers are sparse, so none can be derived from another by an offset.
    ''' </summary>
    Public Const VCM_HELP_BOOK_ON_LINE As Short = 77
    Public Const VCM_INCLUDE_ALL As Short = 78
    Public Const VCM_NEW As Short = 82
    Public Const VCM_OPEN As Short = 83
    Public Const VCM_PREVIUS_VIEW As Short = 85
    Public Const VCM_REDO As Short = 97
    Public Const VCM_REDOMANY As Short = 99
    Public Const VCM_REFRESH As Short = 100
    Public Const VCM_UNDO As Short = 112
    Public Const VCM_UNDOMANY As Short = 113
    Public Const VCM_WND_CASCADE As Short = 114
    Public Const VCM_WND_CHANGENAME As Short = 115
    Public Const VCM_WND_COPYCLIPBOARD As Short = 116
    Public Const VCM_WND_OPEN As Short = 117
    Public Const VCM_WND_TILE As Short = 118
    Public Const VCM_PV_ON_OFF As Short = 136
    Public Const VCM_VM_MODE As Short = 166
    Public Const VCM_VM_SHADING_PARAM As Short = 169
    Public Const VCM_WPL_FACE As Short = 170
    Public Const VCM_SAVE As Short = 172
    Public Const VCM_SAVE_AS As Short = 173
    ''' <summary>
    ''' VCM_HARDCOPY = 171 is declared after 172 and 173; declaration order has no effect on the
    ''' values.
    ''' </summary>
    Public Const VCM_HARDCOPY As Short = 171
    ''' <summary>
    ''' The view mode codes are not contiguous: 182 to 186, then 294, 446 and 500 to 502.
    ''' </summary>
    Public Const VCM_VM_MODE_WIREFRAME As Short = 182
    Public Const VCM_VM_MODE_HIDDEN_LINES As Short = 183
    Public Const VCM_VM_MODE_HIDDEN_LINES_DS As Short = 184
    Public Const VCM_VM_MODE_SHADING As Short = 185
    Public Const VCM_VM_MODE_GOUREAUD As Short = 186
    Public Const VCM_VM_MODE_MESH As Short = 294
    Public Const VCM_VM_MODE_TRANSPARENT As Short = 446
    Public Const VCM_VM_SHADING_OPTIONS As Short = 448
    Public Const VCM_VM_MODE_GOUREAUD_WITH_OUTLINE As Short = 500
    Public Const VCM_VM_MODE_TRANSPARENT_WITH_OUTLINE As Short = 501
    Public Const VCM_VM_MODE_HIDDEN_LINES_FAST As Short = 502
    Public Const VCM_WND_COPYTOMETAFILE As Short = 332
    ''' <summary>
    ''' Codes 0 to 8 with V_TEXTNOATTRIBUTE at 0; V_TEXTUNDEROVER = 3 equals UNDERLINE + OVERLINE
    ''' numerically, yet V_TEXTBOX = 4 and the rest are plain codes, so these do not form a bit set.
    ''' </summary>
    Public Const V_TEXTNOATTRIBUTE As Short = 0
    Public Const V_TEXTUNDERLINE As Short = 1
    Public Const V_TEXTOVERLINE As Short = 2
    Public Const V_TEXTUNDEROVER As Short = 3
    Public Const V_TEXTBOX As Short = 4
    Public Const V_TEXTTHROUGH As Short = 5
    Public Const V_TEXTDOUBLEUNDERLINE As Short = 6
    Public Const V_TEXTSLOT As Short = 7
    Public Const V_TEXTCIRCLE As Short = 8
    ''' <summary>
    ''' Horizontal codes 0 to 2 and the vertical codes below both start at 0, so V_TEXTLEFT and
    ''' V_TEXTBOTTOM share the value 0 and only their family tells them apart.
    ''' </summary>
    Public Const V_TEXTLEFT As Short = 0
    Public Const V_TEXTCENTRE As Short = 1
    Public Const V_TEXTRIGHT As Short = 2
    ''' <summary>
    ''' Vertical codes 0 to 3; V_TEXTCENTREV is 2 whereas the horizontal V_TEXTCENTRE is 1.
    ''' </summary>
    Public Const V_TEXTBOTTOM As Short = 0
    Public Const V_TEXTTRAILER As Short = 1
    Public Const V_TEXTCENTREV As Short = 2
    Public Const V_TEXTTOP As Short = 3
    ''' <summary>
    ''' Class codes 5801 to 5807 run by number, while the classes below use 5001, 5002, 5004 and
    ''' 5006, leaving 5003 and 5005 unnamed.
    ''' </summary>
    Public Const VAD_CLASS_01 As Short = 5801
    Public Const VAD_CLASS_02 As Short = 5802
    Public Const VAD_CLASS_03 As Short = 5803
    Public Const VAD_CLASS_04 As Short = 5804
    Public Const VAD_CLASS_05 As Short = 5805
    Public Const VAD_CLASS_06 As Short = 5806
    Public Const VAD_CLASS_07 As Short = 5807
    Public Const VAD_CLASS_VERTEX As Short = 5001
    Public Const VAD_CLASS_EDGE As Short = 5002
    Public Const VAD_CLASS_FACE As Short = 5004
    Public Const VAD_CLASS_BODY As Short = 5006
    ''' <summary>
    ''' Field type codes 5901 to 5907 form a third block, so they do not overlap the class codes
    ''' above.
    ''' </summary>
    Public Const VAD_FIELD_INTEGER As Short = 5901
    Public Const VAD_FIELD_DOUBLE As Short = 5902
    Public Const VAD_FIELD_STRING As Short = 5903
    Public Const VAD_FIELD_VECTOR As Short = 5904
    Public Const VAD_FIELD_COORDINATE As Short = 5905
    Public Const VAD_FIELD_DIRECTION As Short = 5906
    Public Const VAD_FIELD_AXIS As Short = 5907
    ''' <summary>
    ''' Modes 1 to 3; the clash results below run 0 to 7 and so reuse 1 to 3 with other meanings.
    ''' </summary>
    Public Const VSF_CREATEFROMEDGES As Short = 1
    Public Const VSF_GROWADJACENTFACES As Short = 2
    Public Const VSF_GROWSHRINKADJACENTFACES As Short = 3
    ''' <summary>
    ''' Clash results 0 to 7 with VSF_CLASH_NONE at 0; the ABUT entries take 4 to 6, after A_IN_B,
    ''' B_IN_A and EXISTS at 1 to 3.
    ''' </summary>
    Public Const VSF_CLASH_NONE As Short = 0
    Public Const VSF_CLASH_A_IN_B As Short = 1
    Public Const VSF_CLASH_B_IN_A As Short = 2
    Public Const VSF_CLASH_EXISTS As Short = 3
    Public Const VSF_CLASH_ABUT_NO_CLASS As Short = 4
    Public Const VSF_CLASH_ABUT_B_IN_A As Short = 5
    Public Const VSF_CLASH_ABUT_B_OUT_A As Short = 6
    Public Const VSF_CLASH_INTERFERE As Short = 7
    ''' <summary>
    ''' Event numbers pair each start with the end one above it (open 1/2, save 3/4, save part 7/8,
    ''' through export 15/16); 5, 6 and 17 to 24 are unnamed.
    ''' </summary>
    Public Const VISI_EV_FILE_OPEN_START As Short = 1
    Public Const VISI_EV_FILE_OPEN_END As Short = 2
    Public Const VISI_EV_FILE_SAVE_START As Short = 3
    Public Const VISI_EV_FILE_SAVE_END As Short = 4
    Public Const VISI_EV_FILE_SAVE_PART_START As Short = 7
    Public Const VISI_EV_FILE_SAVE_PART_END As Short = 8
    Public Const VISI_EV_FILE_SAVE_PV_PAGE_START As Short = 9
    Public Const VISI_EV_FILE_SAVE_PV_PAGE_END As Short = 10
    Public Const VISI_EV_FILE_MERGE_START As Short = 11
    Public Const VISI_EV_FILE_MERGE_END As Short = 12
    Public Const VISI_EV_FILE_IMPORT_START As Short = 13
    Public Const VISI_EV_FILE_IMPORT_END As Short = 14
    Public Const VISI_EV_FILE_EXPORT_START As Short = 15
    Public Const VISI_EV_FILE_EXPORT_END As Short = 16
    ''' <summary>
    ''' VISI_EV_FILE_SAVE_BEGIN = 25 stands apart from the start/end pairs and from
    ''' VISI_EV_FILE_SAVE_START = 3.
    ''' </summary>
    Public Const VISI_EV_FILE_SAVE_BEGIN As Short = 25
    ''' <summary>
    ''' Values 10000 to 10002 sit far above the file events, so a value of 10000 or more falls in
    ''' this group.
    ''' </summary>
    Public Const VISI_EV_INIT_DATA As Short = 10000
    Public Const VISI_EV_FREE_DATA As Short = 10001
    Public Const VISI_EV_SHUTDOWN As Short = 10002
End Module
End Namespace
