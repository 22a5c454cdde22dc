' Stand-in for the enumerations of the MapWinGIS type library (Windows COM, not to be had): only
' the members that Twister History names, with the shape types that shapefiles hold.
Namespace MapWinGIS

    Public Enum ShpfileType
        SHP_NULLSHAPE = 0
        SHP_POINT = 1
        SHP_POLYLINE = 3
        SHP_POLYGON = 5
    End Enum

    Public Enum FieldType
        STRING_FIELD
        INTEGER_FIELD
        DOUBLE_FIELD
    End Enum

    Public Enum ImageType
        USE_FILE_EXTENSION
    End Enum

    Public Enum tkCursorMode
        cmZoomIn
        cmZoomOut
        cmPan
        cmSelection
    End Enum

    Public Enum tkDrawReferenceList
        dlSpatiallyReferencedList
    End Enum

    Public Enum tkHJustification
        hjLeft
        hjRight
    End Enum

    Public Enum tkLineStipple
        lsNone
        lsDoubleSolidPlusDash
    End Enum

    Public Enum GridDataType
        UnknownDataType
    End Enum

    Public Enum GridFileType
        UseExtension
    End Enum

    Public Enum PredefinedColorScheme
        SummerMountains
    End Enum

End Namespace
