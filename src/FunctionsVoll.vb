Option Explicit On

''' <summary>
''' Members are reachable anywhere in the program without naming the module.
''' </summary>
Module FunctionsVoll

    Public Const suppfile As String = "support.bin"
    Public sAuthor As String = "DemoUser"

End Module
