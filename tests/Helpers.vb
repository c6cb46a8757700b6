Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Starts the vendor stand-in (stubs/VendorServer) on a free port of 127.0.0.1, publishing an empty
' folder, and points the program's two service settings at it.
Public Class Vendor
    Implements IDisposable
    Public Shared ReadOnly Published As String = Path.Combine(Path.GetTempPath(), "vendor-" & Guid.NewGuid().ToString("N"))
    Public Shared Url As String
    Private ReadOnly server As Process

    Public Sub New()
        Directory.CreateDirectory(Published)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        server = Process.Start(New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VendorServer.exe"), Url.Split(":"c)(2) & " " & Published) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i As Integer = 1 To 50
            Try
                Call New Net.WebClient().DownloadString(Url & "/GetdigiVersion.asp")
                Exit For
            Catch ex As Net.WebException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Focus_DigiSign.My.MySettings.Default("LicenceService") = Url
        Focus_DigiSign.My.MySettings.Default("UpdateService") = Url & "/focus/ERP"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub
End Class

<CollectionDefinition("vendor")>
Public Class VendorCollection
    Implements ICollectionFixture(Of Vendor)
End Class

' A window of the program, shown for a test and disposed after it, with a fresh working folder.
Public MustInherit Class WindowTests(Of T As {Form, New})
    Implements IDisposable
    Protected ReadOnly window As New T
    Protected ReadOnly folder As String = NewWorkingFolder()

    Public Sub New()
        window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub
End Class

Public Module UI
    ' Runs action, closing each message box that it shows (MsgBox then answers Cancel), and returns their texts.
    Function Boxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ' Calls a window's own event handler, as its control's event would.
    Sub Handle(window As Form, handler As String, e As EventArgs)
        window.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window, New Object() {window, e})
    End Sub

    ' A fresh working folder, as the program's current directory, where acc.xml would be written.
    Function NewWorkingFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "work-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Return folder
    End Function
End Module
