' Declares two interfaces inside a module: one pairs color, bitmap-file-name and Single properties
' and adds a font; the other has Integer properties, a read-only parent and a three-Single
' function returning Boolean.
Imports System.Drawing
Module vInterface
    Public Interface vEditItem
        Property vColor() As Color
        Property vColor2() As Color
        Property vBitmapFileName() As String
        Property vBitmapFileName2() As String
        Property vBreite() As Single
        Property vBreite2() As Single
        Property vFont() As Font
    End Interface
    Public Interface vOverlay
        Property vWinkel() As Integer
        Property vPercent() As Integer
        ''' <summary>
        ''' Read-only here, so callers using this interface cannot reassign the parent; implementers
        ''' decide how it is set.
        ''' </summary>
        ReadOnly Property vParent() As vItem
        Function vGrößeÄndern(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single) As Boolean

    End Interface
End Module
