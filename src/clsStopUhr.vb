''' <summary>
''' Stopwatch that measures wall-clock time from Start, labelled with a task text. StopIt reports
''' the seconds through LeftStatus unless it is silent, and returns them. StopAndStart chains a stop
''' and a new start.
''' </summary>
Public Class clsStopUhr
    Dim tsZwischenZeit As TimeSpan
    Dim dStart As DateTime
    Dim sText As String
    Dim bKnopfgedrückt As Boolean = False
    Public Sub Start(Optional ByVal sVorgang As String = "")
        sText = sVorgang
        dStart = Now
        bKnopfgedrückt = True
    End Sub
    Public Function getMilliseconds() As Integer
        ' Milliseconds is only the sub-second part, from 0 to 999, so 2.5 seconds elapsed gives
        ' 500.
        Return Now.Subtract(dStart).Milliseconds
    End Function

    Public Function getText() As String
        tsZwischenZeit = Now.Subtract(dStart)
        Return Format(tsZwischenZeit.TotalSeconds, "N") & " Sekunden für: " & sText
    End Function

    Public Function StopIt(Optional ByVal sZusatz As String = "", Optional ByVal bSilent As Boolean = False) As Double
        ' Only Start sets this flag, so calling StopIt again without Start skips measuring and
        ' returns the span stored earlier.
        If bKnopfgedrückt Then
            tsZwischenZeit = Now.Subtract(dStart)
            If Not bSilent Then
                LeftStatus(" " & Format(tsZwischenZeit.TotalSeconds, "N") & " Sekunden für: " & sText & " " & sZusatz)
            Else
                bDEBUG()
            End If

            bKnopfgedrückt = False
        Else
            If Not bSilent And bDEBUG() Then
            End If
        End If
        Return tsZwischenZeit.TotalSeconds
    End Function
    Public Function StopAndStart(Optional ByVal sVorgang As String = "", Optional ByVal bSilent As Boolean = False) As Double
        StopAndStart = StopIt("", bSilent)
        Start(sVorgang)
    End Function
End Class
