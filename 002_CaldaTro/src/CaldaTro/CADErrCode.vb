Namespace CaldaTro
''' <summary>
''' Error codes reported by the CAD interface, grouped by subsystem in numeric blocks. Zero means no
''' error, which is what GetColorIndex assumes when it compares LastError with 0. Every value fits
''' in a Short; the largest is 17177.
''' </summary>
Module CADErrCode

    '- Common messages (no error, ok, cancel)

    Public Const V_NOERROR As Short = 0
    ' There is no error.
    Public Const V_INTERNALERROR As Short = 1
    ' An internal system error occured.
    Public Const V_OUTOFMEMORY As Short = 2
    ' There is not enough memory for this operation.
    Public Const V_NOTIMPLEMENTED As Short = 3
    ' This function is not yet implemented.
    Public Const V_BADPARAMETER As Short = 4
    ' Bad parameter, one at least of the parameters passed to the function is not valid.
    Public Const V_SOLIDERROR As Short = 5
    ' An error occured in Solid module.
    Public Const V_NORESULT As Short = 6
    ' This operation resulted in no output
    Public Const V_BADELEMENTTYPE As Short = 7
    ' Bad element type, one of the element passed to the function is not of valid type
    Public Const V_STRINGTOOLONG As Short = 8
    ' String may not be longer than 79 characters
    Public Const VOA_NOTENOUGHPARAMETERS As Short = 9
    ' Not enough parameters were given to a function or a geometric quantity used for parameters is not valid. (Ex: overdefined geometry)
    Public Const VOA_DATAALREADYEXISTS As Short = 10
    '- Variational modeler
    '  100: Radius of arc cannot be zero
    '  101: Radius cannot be zero or negative
    '  102: Major and minor radius cannot be zero or negative
    '

    Public Const VARC_ERR_RADIUS_ZERO As Short = 100
    '- Database Manager
    ' 200: Bad database key (element not in database)
    ' 201: The element has no parent
    ' 202: Element not found in work database
    ' 203: Attribute not found in work database
    ' 204: Bad attribute
    ' 205: Bad element
    ' 206: Bad db data block
    ' 207: Element not found in work matrix
    ' 208: Element is a machining element
    '

    Public Const VDB_BADDBKEY As Short = 200
    Public Const VDB_NOPARENT As Short = 201
    Public Const VDB_MISSWORKELEMENT As Short = 202
    Public Const VDB_MISSWORKATTRIBUTE As Short = 203
    Public Const VDB_BADATTRIBUTE As Short = 204
    Public Const VDB_BADELEMENT As Short = 205
    Public Const VDB_BADDATA As Short = 206
    Public Const VDB_MISSINWORKMATRIX As Short = 207
    Public Const VDB_MACHININGELEMENT As Short = 208
    '- List Manager
    ' 300: Item list not initialized or not of correct type
    ' 301: Bad item type
    ' 302: Bad key provided (usually caused by missing a DB_ERROR)
    '

    Public Const VLST_NOTINITIALIZED As Short = 300
    Public Const VLST_BADITEMTYPE As Short = 301
    Public Const VLST_BADKEY As Short = 302
    '- Plottable Manager
    ' 400: List not initialized or not of correct type
    ' 401: Bad list type (not 4)
    '

    Public Const VPL_NOTINITIALIZED As Short = 400
    ''' <summary>
    ''' List type errors in these blocks name the list type each manager expects: 4 here, 5 for
    ''' basic shapes, 6000 for positioned features and 11100 for extended attributes.
    ''' </summary>
    Public Const VPL_BADLISTTYPE As Short = 401
    '- Basic Shape Manager
    ' 500: List not initialized or not of correct type
    ' 501: Bad list type (not 5)
    ' 502: Bad data contain in the list
    ' 503: Bad shape type (one of the basic shape is invalid)
    '

    Public Const VBS_NOTINITIALIZED As Short = 500
    Public Const VBS_BADLISTTYPE As Short = 501
    Public Const VBS_BADDATA As Short = 502
    Public Const VBS_BADLIST As Short = 503
    '- Positionned Feature Manager (Part and Composite Prototype)
    ' 600: Missing database key list
    ' 601: Missing children list
    ' 602: Bad list type (not 6000)
    '

    Public Const VPF_MISSINGDBKEYLIST As Short = 600
    Public Const VPF_MISSINGCHILDSLIST As Short = 601
    Public Const VPF_BADLISTTYPE As Short = 602
    '- Part instance error
    ' 700: Missing database key list
    '

    Public Const VSY_MISSINGDBKEYLIST As Short = 700
    '- VISI Geometry errors
    ' Number    Text
    ' Object     Function     Id     Detail.
    '
    Public Const VGEO_BADLISTTYPE As Short = 800     ' Bad list type
    Public Const VGEO_NORESULT As Short = 801     ' No result error
    Public Const VGEO_MISSOPERANDLIST As Short = 802     ' Error in operand list
    Public Const VGEO_BADOPERANDNUMBER As Short = 803     ' Not enough operands for function
    Public Const VGEO_BADOPERANDTYPE As Short = 804     ' Bad type for operand
    ' - Infeasible requests
    '---------  VISI Geometry messages -----------------------
    Public Const VGEO_NOACTION As Short = 805     ' There is no response to the action desired.
    ''' <summary>
    ''' 810 is a separate code from VGEO_NO_INTERSECTION 906 and from VOA_ERROR_NO_INTERSECTION
    ''' 17006.
    ''' </summary>
    Public Const VGEO_NO_INTERSECTION_POINT As Short = 810     ' There is no intersection point
    Public Const VGEO_PSERROR As Short = 811
    Public Const VGEO_VECTORNULL As Short = 812
    ' - Locked conditions
    Public Const VGEO_LINES_NORMAL As Short = 901     ' Lines normal to each other. (l1 perp l2)
    ''' <summary>
    ''' Each VGEO code from 901 to 924 except 912 has a VOA counterpart at 17000 plus the same last
    ''' two digits, for example 913 and 17013.
    ''' </summary>
    Public Const VGEO_COINCIDENT_POINTS As Short = 902     ' Coincident points
    Public Const VGEO_NOT_COPLANER As Short = 903     ' Points not coplanar
    Public Const VGEO_NO_TANGENCY As Short = 904     ' No tangency possible
    Public Const VGEO_LINE_LENGTH_ZERO As Short = 905     ' Line length zero
    Public Const VGEO_NO_INTERSECTION As Short = 906     ' Lines do not intersect
    Public Const VGEO_POINTS_ON_STRAIGHT_LINE As Short = 907     ' Points lie on a straight line
    Public Const VGEO_POINT_MUST_LIE_ON_PRIM As Short = 908     ' Point must lie on primitive
    Public Const VGEO_LINES_PARA As Short = 909     ' Lines are parallel (parallel)
    Public Const VGEO_BAD_PARAMETERVALUES As Short = 910     ' Bad parameter value (0.0 --> 1.0)
    Public Const VGEO_POINT_ON_LINE As Short = 911     ' Point is not on line primitive
    Public Const VGEO_LINETHRUCENTRE As Short = 912     ' Line goes through centre of ellipse
    Public Const VGEO_RADIUS_ZERO As Short = 913     ' Radius is zero
    Public Const VGEO_CONCENTRIC_CIRCLES As Short = 914     ' Circles are concentric
    Public Const VGEO_SAME_START_END_ANGLE As Short = 915     ' Start and end angles are identical
    Public Const VGEO_POINTATCENTRE As Short = 916     ' Point at centre of circle
    Public Const VGEO_ARC_LENGTH_ZERO As Short = 917     ' Arc length cannot be zero
    Public Const VGEO_POLYGON_3_SIDES As Short = 918     ' Polygon must have at least 3 sides
    Public Const VGEO_POLYGON_EVEN_SIDES As Short = 919     ' Polygon cannot have even number of sides
    Public Const VGEO_POLYGON_FILLET_TOO_LARGE As Short = 920     ' Polygon using fillet too large
    Public Const VGEO_GEOMETRY_IMPOSSIBLE As Short = 921     ' Specified geometry is impossible
    Public Const VGEO_INVALID_ELEMENT As Short = 922     ' Invalid element type
    Public Const VGEO_IDENTICAL_ELLIPSES As Short = 923 'Ellipses are concentric, same eccentricity and same orientation
    Public Const VGEO_IDENTICAL_CIRCLES As Short = 924 'Circles are concentric with same radius
    '- Viewing module
    ' 1000: Element already existing in list.
    '
    Public Const VVW_ALREADYEXISTING As Short = 1000
    ''' <summary>
    ''' VGR codes 1101 to 1103 follow the viewing code in numbering and repeat, by name, the
    ''' positioned feature errors 600 to 602.
    ''' </summary>
    Public Const VGR_MISSINGDBKEYLIST As Short = 1101
    Public Const VGR_MISSINGCHILDSLIST As Short = 1102
    Public Const VGR_BADLISTTYPE As Short = 1103
    '- Solid Facility. <Solid Factory> Errors
    '10000    Solid Factory no result. Events not added, newly-formed <Parent>
    '           has no bodies.
    Public Const VSF_NORESULT As Short = 10000
    '10001    Requested Body not in Solid Parent.
    Public Const VSF_BADBODYNUMBER As Short = 10001
    '10002    Attempting to perform an operation on a surface which is not balanced.
    '           Check details of Surface class.
    Public Const VSF_BADSURFACEDATA As Short = 10002
    '10003    A Set of unequalizable Curve Definitions have been offered in order
    '           to form a Surface.
    Public Const VSF_UNEQUALIZABLE_CURVES As Short = 10003
    '10004    If Blend in Surface Factory fails at construction of surface.
    Public Const VSF_CANTPERFORMBLEND As Short = 10004
    '10005    If Extrusion in Surface Factory fails at construction of surface.
    Public Const VSF_CANTPERFORMEXTRUSION As Short = 10005
    '10006    If Swing in Surface Factory fails at construction of surface.
    Public Const VSF_CANTPERFORMSWING As Short = 10006
    '10007    If Replacement in Surface Factory fails at construction of surface.
    Public Const VSF_CANTPERFORMREPLACEMENT As Short = 10007
    '10008    No Union could be performed between two bodies.
    Public Const VSF_NOUNION As Short = 10008
    '10009    One or more reference bodies are corrupted. i.e., Faces overlap.
    Public Const VSF_CORRUPTEDBODIES As Short = 10009
    '10010    Cutting body has created a self intersecting body.
    Public Const VSF_SELFINTERSECTING As Short = 10010
    '- Body Method Errors
    '10100    Missing attribute in body.
    Public Const VBODY_MISSATTRIBUTE As Short = 10100
    '
    '- Face Dimension Errors
    '10300: Face normal not defined
    '
    Public Const VFACE_NORMALUNDEFINED As Short = 10300
    '- Dimension Errors
    '10200: Bad database key
    '10201: No approach point found
    '10202: No element found in operand list
    '10203: Bad standard type
    '10204: Bad dimension type
    '
    Public Const VDIM_BADDBKEY As Short = 10200
    ''' <summary>
    ''' Dimension codes 10200 to 10204 fall numerically between the body code 10100 and the face
    ''' code 10300, although face is listed first.
    ''' </summary>
    Public Const VDIM_MISSAPPPOINT As Short = 10201
    Public Const VDIM_MISSELEMENT As Short = 10202
    Public Const VDIM_BADSTDTYPE As Short = 10203
    Public Const VDIM_BADDIMTYPE As Short = 10204
    '- Symbol Errors
    ' 11000: Symbol data not initialized
    ' 11001: Bad vertex index
    ' 11002: Bad knot index
    '

    Public Const VSD_NOTINITIALIZED As Short = 11000
    Public Const VSD_BADVERTEXINDEX As Short = 11001
    Public Const VSD_BADKNOTINDEX As Short = 11002
    '- Extended Attributes
    ' 11100: Extended attribute data not initialized
    ' 11101: Append failed
    ' 11102: Attach failed
    ' 11103: Bad list type (not 11100)
    ' 11104: Missing table name
    ' 11105: Failed to draw extended attribut table
    ' 11106: Bad database key
    '

    Public Const VEA_NOTINITIALIZED As Short = 11100
    Public Const VEA_APPENDFAILED As Short = 11101
    Public Const VEA_ATTACHFAILED As Short = 11102
    Public Const VEA_BADLISTTYPE As Short = 11103
    Public Const VEA_MISSTABLENAME As Short = 11104
    Public Const VEA_DRAWTABLEFAILED As Short = 11105
    Public Const VEA_BADKEY As Short = 11106
    '- Element decomposition
    ' 11200: Missing vertices
    ' 11201: Unable to create a decomposed element
    '

    Public Const VED_NOTALLVERTICES As Short = 11200
    Public Const VED_CANTCREATE As Short = 11201
    '- Vertex manager
    ' 11300: No vertices in list
    '

    Public Const VVX_NOVERTEX As Short = 11300
    '- Applications and layers manager
    ' 11400: Bad application index
    ' 11401: Already existing
    ' 11402: Too many layers
    ' 11403: Layer requested not found
    ' 11404: Error during loading of an AxModule
    ' 11405: AxModule not found
    ' 11406: VAPP not initialized
    ' 11407: Database key not found in the list of apps installed
    ' 11408: Not licencied
    '

    Public Const VAPP_BADINDEX As Short = 11400
    Public Const VAPP_ALREADYEXISTING As Short = 11401
    Public Const VAPP_TOOMANYLAYERS As Short = 11402
    Public Const VAPP_LAYERNOTFOUND As Short = 11403
    Public Const VAPP_AXMODULELOADERROR As Short = 11404
    Public Const VAPP_AXMODULENOTFOUND As Short = 11405
    Public Const VAPP_NOTINITIALIZED As Short = 11406
    Public Const VAPP_NOTFOUND As Short = 11407
    Public Const VAPP_NOT_LICENCED As Short = 11408
    '- Working plane manager
    ' 11500: Coincident points
    ' 11501: Third point onto x-axis
    '

    Public Const VWPL_COINCIDENTPOINTS As Short = 11500
    Public Const VWPL_THIRDPOINTONXAXIS As Short = 11501
    '- Attribute Definition
    '
    Public Const VAD_NODEFINEDATTRIBUTE As Short = 11600
    '-  Attached attribute
    ' 11700: Data of attached attribute not initialized
    '
    Public Const VAB_NOATTACHEDATTRIBUTE As Short = 11700
    ' 15000: Cycle empty
    '
    Public Const VFC_CYCLEEMPTY As Short = 15000

    ''' <summary>
    ''' The base is a Short, but each sum is declared Integer. The highest, 16016, still fits a
    ''' Short.
    ''' </summary>
    Public Const VEL_ERROR_BASE As Short = 16000
    ''' <summary>
    ''' Many VEL names recur in the VOA block with other values. Bad parameters is 16001 and 17111;
    ''' not enough memory is 16012, 17115 and V_OUTOFMEMORY 2.
    ''' </summary>
    Public Const VEL_ERROR_BAD_PARAMETERS As Integer = (VEL_ERROR_BASE + 1)
    Public Const VEL_ERROR_GENERAL_ERROR As Integer = (VEL_ERROR_BASE + 2)
    ''' <summary>
    ''' 16003 and 16007 are named FALSE and TRUE but are nonzero, so a check for 0 counts both as
    ''' errors.
    ''' </summary>
    Public Const VEL_ERROR_FALSE As Integer = (VEL_ERROR_BASE + 3)
    Public Const VEL_ERROR_IS_A_LINE As Integer = (VEL_ERROR_BASE + 4)
    Public Const VEL_ERROR_IS_CLOSED As Integer = (VEL_ERROR_BASE + 5)
    ''' <summary>
    ''' Not yet implemented (16006) and not implemented (16015) are separate values, as is
    ''' V_NOTIMPLEMENTED 3. Test each one that matters.
    ''' </summary>
    Public Const VEL_ERROR_NOT_YET_IMPLEMENTED As Integer = (VEL_ERROR_BASE + 6)
    Public Const VEL_ERROR_TRUE As Integer = (VEL_ERROR_BASE + 7)
    Public Const VEL_ERROR_START_END_DOES_NOT_EXIST As Integer = (VEL_ERROR_BASE + 8)
    Public Const VEL_ERROR_NOT_ON_ELEMENT As Integer = (VEL_ERROR_BASE + 9)
    Public Const VEL_ERROR_ELEMENT_IS_A_POINT As Integer = (VEL_ERROR_BASE + 10)
    Public Const VEL_ERROR_BAD_TYPE As Integer = (VEL_ERROR_BASE + 11)
    Public Const VEL_ERROR_NOT_ENOUGH_MEMORY As Integer = (VEL_ERROR_BASE + 12)
    Public Const VEL_ERROR_DEGENERATE_GEOMETRY As Integer = (VEL_ERROR_BASE + 13)
    Public Const VEL_ERROR_NOT_COPLANAR As Integer = (VEL_ERROR_BASE + 14)
    Public Const VEL_ERROR_NOT_IMPLEMENTED As Integer = (VEL_ERROR_BASE + 15)
    Public Const VEL_ERROR_TOO_MANY_SOLUTIONS As Integer = (VEL_ERROR_BASE + 16)

    ''' <summary>
    ''' VOA codes are 17000 plus an offset. Offsets 1 to 11, 13 to 24 and 101 to 177 are defined.
    ''' </summary>
    Public Const VOA_ERRORS_BASE As Short = 17000

    ''' <summary>
    ''' This one is not base-relative. It equals V_NOERROR, so the no-error value is 0 in every
    ''' block.
    ''' </summary>
    Public Const VOA_ERROR_NO_ERRORS As Short = 0
    Public Const VOA_ERROR_LINES_NORMAL As Integer = (VOA_ERRORS_BASE + 1)
    Public Const VOA_ERROR_COINCIDENT_POINTS As Integer = (VOA_ERRORS_BASE + 2)
    Public Const VOA_ERROR_NOT_COPLANER As Integer = (VOA_ERRORS_BASE + 3)
    Public Const VOA_ERROR_NO_TANGENCY As Integer = (VOA_ERRORS_BASE + 4)
    Public Const VOA_ERROR_LINE_LENGTH_ZERO As Integer = (VOA_ERRORS_BASE + 5)
    Public Const VOA_ERROR_NO_INTERSECTION As Integer = (VOA_ERRORS_BASE + 6)
    Public Const VOA_ERROR_POINTS_ON_STRAIGHT_LINE As Integer = (VOA_ERRORS_BASE + 7)
    Public Const VOA_ERROR_POINT_MUST_LIE_ON_ELEMENT As Integer = (VOA_ERRORS_BASE + 8)
    Public Const VOA_ERROR_LINES_PARALLEL As Integer = (VOA_ERRORS_BASE + 9)
    Public Const VOA_ERROR_BAD_PARAMETER_VALUES As Integer = (VOA_ERRORS_BASE + 10)
    Public Const VOA_ERROR_POINT_ON_LINE As Integer = (VOA_ERRORS_BASE + 11)
    ''' <summary>
    ''' There is no offset 12, so this is 17013, matching VGEO_RADIUS_ZERO 913.
    ''' </summary>
    Public Const VOA_ERROR_RADIUS_ZERO As Integer = (VOA_ERRORS_BASE + 13)
    Public Const VOA_ERROR_CONCENTRIC_CIRCLES As Integer = (VOA_ERRORS_BASE + 14)
    Public Const VOA_ERROR_SAME_START_END_ANGLE As Integer = (VOA_ERRORS_BASE + 15)
    Public Const VOA_ERROR_POINT_AT_CENTER As Integer = (VOA_ERRORS_BASE + 16)
    Public Const VOA_ERROR_ARC_LENGTH_ZERO As Integer = (VOA_ERRORS_BASE + 17)
    Public Const VOA_ERROR_POLYGON_3_SIDES As Integer = (VOA_ERRORS_BASE + 18)
    Public Const VOA_ERROR_POLYGON_EVEN_SIDES As Integer = (VOA_ERRORS_BASE + 19)
    Public Const VOA_ERROR_POLYGON_FILLET_TOO_LARGE As Integer = (VOA_ERRORS_BASE + 20)
    Public Const VOA_ERROR_GEOMETRY_IMPOSSIBLE As Integer = (VOA_ERRORS_BASE + 21)
    Public Const VOA_ERROR_INVALID_ELEMENT As Integer = (VOA_ERRORS_BASE + 22)
    Public Const VOA_ERROR_IDENTICAL_ELLIPSES As Integer = (VOA_ERRORS_BASE + 23)
    Public Const VOA_ERROR_IDENTICAL_CIRCLES As Integer = (VOA_ERRORS_BASE + 24)


    ''' <summary>
    ''' The second run starts at offset 101; 17025 to 17100 have no constant.
    ''' </summary>
    Public Const VOA_ERROR_VECTOR_NOT_NORMALISED As Integer = (VOA_ERRORS_BASE + 101)
    Public Const VOA_ERROR_COORDINATE_OUT_OF_RANGE As Integer = (VOA_ERRORS_BASE + 102)
    Public Const VOA_ERROR_UNKNOWN_ELEMENT_TYPE As Integer = (VOA_ERRORS_BASE + 103)
    Public Const VOA_ERROR_ELEMENT_LENGTH_ZERO As Integer = (VOA_ERRORS_BASE + 104)
    Public Const VOA_ERROR_RADIUS_NEGATIVE As Integer = (VOA_ERRORS_BASE + 105)
    Public Const VOA_ERROR_POINT_NOT_ON_ELEMENT_PLANE As Integer = (VOA_ERRORS_BASE + 106)
    Public Const VOA_ERROR_VECTORS_NOT_PERPENDICULAR As Integer = (VOA_ERRORS_BASE + 107)
    Public Const VOA_ERROR_INVALID_DATA As Integer = (VOA_ERRORS_BASE + 108)
    Public Const VOA_ERROR_POINT_NOT_ON_ELEMENT As Integer = (VOA_ERRORS_BASE + 109)
    Public Const VOA_ERROR_GENERAL_ERROR As Integer = (VOA_ERRORS_BASE + 110)
    Public Const VOA_ERROR_BAD_PARAMETERS As Integer = (VOA_ERRORS_BASE + 111)
    ''' <summary>
    ''' This code (17112) and VOA_ERROR_PRESSED_ESCAPE (17172) both name a user stop. A caller that
    ''' treats cancellation apart from failure must test both.
    ''' </summary>
    Public Const VOA_ERROR_USER_ABORT As Integer = (VOA_ERRORS_BASE + 112)
    Public Const VOA_ERROR_ACTION_NOT_REQUIRED As Integer = (VOA_ERRORS_BASE + 113)
    Public Const VOA_ERROR_MISSING_INTERMEDIATE_ELEMENTS As Integer = (VOA_ERRORS_BASE + 114)
    Public Const VOA_ERROR_NOT_ENOUGH_MEMORY As Integer = (VOA_ERRORS_BASE + 115)
    Public Const VOA_ERROR_DEGENERATE_GEOMETRY As Integer = (VOA_ERRORS_BASE + 116)
    Public Const VOA_ERROR_MINOR_ERROR As Integer = (VOA_ERRORS_BASE + 117)
    ''' <summary>
    ''' 17118, 17119 and SELF_INTERSECTION 17126 share their meaning with solid factory codes 10008,
    ''' 10009 and 10010, but the values differ.
    ''' </summary>
    Public Const VOA_ERROR_NO_UNION As Integer = (VOA_ERRORS_BASE + 118)
    Public Const VOA_ERROR_CORRUPTED_BODIES As Integer = (VOA_ERRORS_BASE + 119)
    Public Const VOA_ERROR_SYSTEM_ERROR As Integer = (VOA_ERRORS_BASE + 120)
    Public Const VOA_ERROR_BAD_TYPE As Integer = (VOA_ERRORS_BASE + 121)
    Public Const VOA_ERROR_NOT_YET_IMPLEMENTED As Integer = (VOA_ERRORS_BASE + 122)
    Public Const VOA_ERROR_UNDETERMINED_PLANAR_FACES As Integer = (VOA_ERRORS_BASE + 123)
    Public Const VOA_ERROR_VALIDATION_FAILURE As Integer = (VOA_ERRORS_BASE + 124)
    Public Const VOA_ERROR_BODIES_TOO_DISTANT As Integer = (VOA_ERRORS_BASE + 125)
    Public Const VOA_ERROR_SELF_INTERSECTION As Integer = (VOA_ERRORS_BASE + 126)
    Public Const VOA_ERROR_DLL_NOT_FOUND As Integer = (VOA_ERRORS_BASE + 127)
    Public Const VOA_ERROR_DLL_INVALID_VERSION As Integer = (VOA_ERRORS_BASE + 128)
    Public Const VOA_ERROR_DLL_FUNCTION_NOT_FOUND As Integer = (VOA_ERRORS_BASE + 129)
    ''' <summary>
    ''' Similar names have separate values here: TOO_MANY_SOLUTIONS 17130 and MORE_THAN_ONE_SOLUTION
    ''' 17175, and NO_INTERSECTION 17006 and NO_INTERSECTIONS 17134.
    ''' </summary>
    Public Const VOA_ERROR_TOO_MANY_SOLUTIONS As Integer = (VOA_ERRORS_BASE + 130)
    ''' <summary>
    ''' 17131 is apart from POINT_NOT_ON_ELEMENT 17109 and POINT_MUST_LIE_ON_ELEMENT 17008.
    ''' </summary>
    Public Const VOA_ERROR_NOT_ON_ELEMENT As Integer = (VOA_ERRORS_BASE + 131)
    ''' <summary>
    ''' NOT_COPLANAR 17132 differs from NOT_COPLANER 17003 in both spelling and value. Compare with
    ''' the exact constant.
    ''' </summary>
    Public Const VOA_ERROR_NOT_COPLANAR As Integer = (VOA_ERRORS_BASE + 132)
    Public Const VOA_ERROR_COPLANAR As Integer = (VOA_ERRORS_BASE + 133)
    Public Const VOA_ERROR_NO_INTERSECTIONS As Integer = (VOA_ERRORS_BASE + 134)
    Public Const VOA_ERROR_WRONG_NUMBER_OF_INTERSECTIONS As Integer = (VOA_ERRORS_BASE + 135)
    Public Const VOA_ERROR_EDGES_DOES_NOT_SUBDIVIDE_BODY As Integer = (VOA_ERRORS_BASE + 136)
    Public Const VOA_ERROR_NOT_ON_FACE As Integer = (VOA_ERRORS_BASE + 137)
    Public Const VOA_ERROR_NO_PROJECTIONS As Integer = (VOA_ERRORS_BASE + 138)
    Public Const VOA_ERROR_CREATED_BODY_IS_CORRUPTED As Integer = (VOA_ERRORS_BASE + 139)
    Public Const VOA_ERROR_CREATED_BODY_IS_SELF_INTERSECTING As Integer = (VOA_ERRORS_BASE + 140)
    Public Const VOA_ERROR_BODIES_DONT_KNIT As Integer = (VOA_ERRORS_BASE + 141)
    Public Const VOA_ERROR_NOT_IN_SAME_PART As Integer = (VOA_ERRORS_BASE + 142)
    Public Const VOA_ERROR_NON_MANIFOLD As Integer = (VOA_ERRORS_BASE + 143)
    Public Const VOA_ERROR_IMPOSSIBLE_TO_TAPER As Integer = (VOA_ERRORS_BASE + 144)
    Public Const VOA_ERROR_PROFILE_IS_EMPTY As Integer = (VOA_ERRORS_BASE + 145)
    Public Const VOA_ERROR_BAD_WEIGHT As Integer = (VOA_ERRORS_BASE + 146)
    Public Const VOA_ERROR_ARC_PTS_COINCIDENT As Integer = (VOA_ERRORS_BASE + 147)
    Public Const VOA_ERROR_CURVE_WITH_CORNERS As Integer = (VOA_ERRORS_BASE + 148)
    Public Const VOA_ERROR_KNOT_DIFF_TOO_SMALL As Integer = (VOA_ERRORS_BASE + 149)
    Public Const VOA_ERROR_NOTHING_TO_DO As Integer = (VOA_ERRORS_BASE + 150)
    Public Const VOA_ERROR_AT_LEAST_ONE_SURFACE_IS_RATIONAL As Integer = (VOA_ERRORS_BASE + 151)
    Public Const VOA_ERROR_AT_LEAST_ONE_SURFACE_IS_NOT_IN_STANDARD_FORM As Integer = (VOA_ERRORS_BASE + 152)
    Public Const VOA_ERROR_AT_LEAST_ONE_SURFACE_IS_NOT_QUADRANGULAR As Integer = (VOA_ERRORS_BASE + 153)
    Public Const VOA_ERROR_FINAL_MULTIPLICITY_TOO_BIG As Integer = (VOA_ERRORS_BASE + 154)
    Public Const VOA_ERROR_DEGREE_TOO_LOW As Integer = (VOA_ERRORS_BASE + 155)
    Public Const VOA_ERROR_DEGREE_TOO_BIG As Integer = (VOA_ERRORS_BASE + 156)
    Public Const VOA_ERROR_SURFACES_INCOMPATIBLE As Integer = (VOA_ERRORS_BASE + 157)
    Public Const VOA_ERROR_MULTIPLICITY_WOULD_BECAME_TOO_BIG As Integer = (VOA_ERRORS_BASE + 158)
    Public Const VOA_ERROR_NOT_G1 As Integer = (VOA_ERRORS_BASE + 159)
    Public Const VOA_ERROR_NOT_REPARAMETERISABLE As Integer = (VOA_ERRORS_BASE + 160)
    Public Const VOA_ERROR_TOLERANCES_TOO_TIGHT As Integer = (VOA_ERRORS_BASE + 161)
    Public Const VOA_ERROR_DIRECTION_PARALLEL_TO_PLANE As Integer = (VOA_ERRORS_BASE + 162)
    Public Const VOA_ERROR_3D_FILLET_IS_A_FILLET As Integer = (VOA_ERRORS_BASE + 163)
    Public Const VOA_ERROR_WRAP_DOES_OVERLAP As Integer = (VOA_ERRORS_BASE + 164)
    Public Const VOA_ERROR_DEGENERATED_SEGMENT_EXIST As Integer = (VOA_ERRORS_BASE + 165)
    Public Const VOA_ERROR_POINT_NOT_ON_CURVE As Integer = (VOA_ERRORS_BASE + 166)
    Public Const VOA_ERROR_POINT_NOT_ON_SURFACE As Integer = (VOA_ERRORS_BASE + 167)
    Public Const VOA_ERROR_VERTEX_DELETED As Integer = (VOA_ERRORS_BASE + 168)
    Public Const VOA_ERROR_EMPTY As Integer = (VOA_ERRORS_BASE + 169)
    Public Const VOA_ERROR_BAD_SYSTEM As Integer = (VOA_ERRORS_BASE + 170)
    Public Const VOA_ERROR_DEGENERATED_WRAP As Integer = (VOA_ERRORS_BASE + 171)
    Public Const VOA_ERROR_PRESSED_ESCAPE As Integer = (VOA_ERRORS_BASE + 172)
    Public Const VOA_ERROR_RESULT_LOWER As Integer = (VOA_ERRORS_BASE + 173)
    Public Const VOA_ERROR_RESULT_UPPER As Integer = (VOA_ERRORS_BASE + 174)
    Public Const VOA_ERROR_MORE_THAN_ONE_SOLUTION As Integer = (VOA_ERRORS_BASE + 175)
    Public Const VOA_ERROR_OUT_OF_RANGE As Integer = (VOA_ERRORS_BASE + 176)
    Public Const VOA_ERROR_NULL_VECTOR As Integer = (VOA_ERRORS_BASE + 177)
End Module
End Namespace
