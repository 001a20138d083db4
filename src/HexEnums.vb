''' <summary>
''' Named integer codes for hex sides, spines, corners, street corners, a comparison result and
''' shift directions.
''' </summary>
Public Enum HEX_Side
    Side_N = 1
    Side_NO = 2
    Side_SO = 3
    Side_S = 4
    Side_SW = 5
    Side_NW = 6
    ''' <summary>
    ''' keineSeite is 0, so a HEX_Side left at its default holds it rather than one of sides 1 to 6.
    ''' </summary>
    keineSeite = 0
End Enum
Public Enum HEX_Spine
    Spine_West = 0
    Spine_Süd_Links = 1
    Spine_Süd_Rechts = 2
    Spine_Ost = 3
End Enum
Public Enum HEX_Ecke
    obenlinks = 0
    obenrechts = 1
    mitterechts = 2
    untenrechts = 3
    untenlinks = 4
    mittelinks = 5
End Enum
Public Enum HEX_StreetEcke
    obenStrasseMitte = 0
    obenStrasseRechts = 1
    untenStrasseRechts = 2
    untenStrasseMitte = 3
    untenStrasseLinks = 4
    obenStrasseLinks = 5
End Enum
Public Enum TerEqui
    gleiches = 0
    größer = 1
    kleiner = 2
End Enum
Public Enum RichtungShift
    ohneRichtung = 0
    W = 1
    O = 2
    NO = 3
    SO = 4
    SW = 5
    NW = 6
End Enum
