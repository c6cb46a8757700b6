<Collection("vendor")>
Public Class LicenceTests
    <Fact>
    Public Sub DriveSerialNumberIsTheSameHexForTheProgramsFolder()
        Dim serial As String = GetDriveSerialNumber()
        Assert.Matches("^[0-9A-F]+$", serial)
        ' Hex(-1L) is sixteen F digits, so an all-ones serial is rejected.
        Assert.NotEqual(Hex(-1L), serial)
        Assert.Equal(serial, GetDriveSerialNumber())
    End Sub

    <Fact>
    Public Sub RefusingLicenceServiceLeavesTheProgramUnlicensed()
        Dim folder As String = NewWorkingFolder()
        getCoInfoFromServer("ABCD-EFGH-IJKL-MNOP")
        Assert.False(File.Exists(Path.Combine(folder, "acc.xml")))
        ' After the refusal, all three licence values stay empty strings.
        Assert.Equal({"", "", ""}, {VolumeNo, mCoCode, isSigner})
    End Sub

    <Fact>
    Public Sub ProgramEmbedsTheSigningApplication()
        Dim stand_in As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/digiSign/bin/digiSign.exe")
        Assert.Equal(File.ReadAllBytes(stand_in), Focus_DigiSign.My.Resources.digiSign)
    End Sub

    <Fact>
    Public Sub StartWithoutLicenceEndsWithExitCode7()
        Dim folder As String = NewWorkingFolder()
        ' The Contains test matches FocusDigiSign.exe.config as well as the executable, and the
        ' next step needs that config file.
        For Each built As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(f) f.EndsWith(".dll") Or f.Contains("FocusDigiSign.exe"))
            File.Copy(built, Path.Combine(folder, Path.GetFileName(built)))
        Next
        Dim config As String = Path.Combine(folder, "FocusDigiSign.exe.config")
        File.WriteAllText(config, File.ReadAllText(config).Replace("http://203.0.113.10", Vendor.Url).Replace("http://www.vendor.example/focus/ERP", Vendor.Url & "/focus/ERP"))
        Using program As Process = Process.Start(New ProcessStartInfo(Path.Combine(folder, "FocusDigiSign.exe")) With {.UseShellExecute = False, .WorkingDirectory = folder})
            ' Enter on each message box (Yes to quitting, then OK to the licence check's message), else Esc on the activation window.
            For i As Integer = 1 To 60
                If program.WaitForExit(1000) Then Exit For
                ' xdotool exits nonzero when no window titled exactly DigiSign is found, and only
                ' then is Escape sent to the activation window.
                If XDo("search --name ^DigiSign$ key --window %1 Return") <> 0 Then XDo("search --name ""New Installation Detected"" key --window %1 Escape")
            Next
            ' After 60 one-second waits the program is killed. Its exit code would then not be 7,
            ' so the test fails. The second WaitForExit makes ExitCode readable.
            If Not program.HasExited Then program.Kill()
            program.WaitForExit()
            Assert.Equal(7, program.ExitCode)
        End Using
        Assert.False(File.Exists(Path.Combine(folder, "acc.xml")))
    End Sub

    Private Function XDo(args As String) As Integer
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
            xdotool.WaitForExit()
            Return xdotool.ExitCode
        End Using
    End Function
End Class
