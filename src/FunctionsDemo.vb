Option Strict On
Option Explicit On
Imports System
Imports Microsoft.Win32

Module FunctionsDemo

    Public Function regGetBuyURL(ByVal publisher As String, ByVal appName As String, ByVal appVer As String) As String
        Dim result As String
        Dim regKey As String
        Dim key As RegistryKey

        regKey = "SOFTWARE\\Digital River\\SoftwarePassport\\" & publisher & _
              "\\" & appName & "\\" & appVer

        ' The key is opened read-only, first under the current user, then the local machine, then
        ' the Users hive, and the first hive that has it is used.
        key = Registry.CurrentUser.OpenSubKey(regKey, False)
        If key Is Nothing Then key = Registry.LocalMachine.OpenSubKey(regKey, False)
        If key Is Nothing Then key = Registry.Users.OpenSubKey(regKey, False)

        If Not key Is Nothing Then
            ' If the BuyURL value is missing, the default 0 makes CStr return "0"; if no hive had
            ' the key, result stays Nothing.
            result = CStr(key.GetValue("BuyURL", 0))
            key.Close()
        End If

        Return result
    End Function

End Module
