' Shared enumerations for program mode, overlay layer, street mode, file dialog view, direction,
' hex numbering style and line or point kinds. The map control and other code use them as plain
' integer codes.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Enum ProgOverlayModus
    OverlayModus = 1
    UnderlayModus = 2
    TopLayerModus = 3
End Enum
Public Enum ProgModus
    AnlegeModusTerrain = 1
    AnlegeModusStreet = 2
    AnlegeModusHexside = 3
    AnlegeModusPicture = 4
    AnlegeModusText = 5
    AnlegeModusBackground = 7
    AnlegeModusSelectHex = 8
    ''' <summary>
    ''' vMap skips painting entirely while the mode is ProgrammStart.
    ''' </summary>
    ProgrammStart = 10
End Enum
Public Enum ProgStreetModus
    Primary = 0
    Secondary = 1
End Enum
Public Enum DialogViewTypes
    Icons = 28713
    List = 28715
    Details = 28716
    Thumbnails = 28717
    Tiles = 28718
End Enum
Public Enum RichtungType
    ohneRichtung = 0
    N = 1
    NO = 2
    SO = 3
    S = 4
    SW = 5
    NW = 6
End Enum
Public Enum eHexNumberStyle
    NummernOhnePunkt = 1
    NummernMitPunkt = 2
    NummernMitBlank = 3
    BuchstabenUndNummern = 4
End Enum
Public Enum ePictureOverlayArt
    Background = 1
    UnderLay = 2
    ''' <summary>
    ''' UnderLay and Overlay both carry 2, so a comparison cannot tell them apart.
    ''' </summary>
    Overlay = 2
    TopLayer = 3
End Enum
Public Enum ePunktType
    ''' <summary>
    ''' vMap passes _ohne when a whole overlay is dragged.
    ''' </summary>
    _ohne = -1
    _start = 0
    _end = 3
End Enum
Public Enum eHEX_Dreieck
    keinDreieck = 0
    Oben = 1
    ObenRechts = 2
    UntenRechts = 3
    Unten = 4
    UntenLinks = 5
    ObenLinks = 6
End Enum
Public Enum eFürBreite
    nichtfürBreite = 0
    fürBreite1 = 1
    fürBreite2 = 2
End Enum
Public Enum eLineType
    links
    mitte
    rechts
End Enum
