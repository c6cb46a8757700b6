Imports System.Reflection

Public Class CUUHP_VB
    ' Switches on useUnsafeHeaderParsing for the program's web requests, so that WebClient takes
    ' the servers' loosely formed replies. Answers False where the framework has no such setting.
    Public Shared Function UseUnsafeHeaderParsing(ByVal useragent As String) As Boolean
        Dim settingsType As Type = GetType(System.Net.Configuration.SettingsSection).Assembly.GetType("System.Net.Configuration.SettingsSectionInternal")
        If settingsType Is Nothing Then Return False
        Dim section As Object = settingsType.InvokeMember("Section", BindingFlags.Static Or BindingFlags.GetProperty Or BindingFlags.NonPublic, Nothing, Nothing, New Object() {})
        Dim unsafeParsing As FieldInfo = settingsType.GetField("useUnsafeHeaderParsing", BindingFlags.NonPublic Or BindingFlags.Instance)
        If section Is Nothing Or unsafeParsing Is Nothing Then Return False
        unsafeParsing.SetValue(section, True)
        Return True
    End Function
End Class
