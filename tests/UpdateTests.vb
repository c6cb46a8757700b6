<Collection("vendor")>
Public Class UpdateTests
    Implements IDisposable
    Private ReadOnly folder As String = Path.GetDirectoryName(GetType(frmExeUpdate).Assembly.Location)
    Private ReadOnly versionFile As String = Path.Combine(Vendor.Published, "version.txt")
    Private ReadOnly exe As String = folder & "/FocusDigiSign.exe"
    Private ReadOnly oldExe As String = folder & "/FocusDigiSign_Old.exe"

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(versionFile)
        File.Delete(Path.Combine(Vendor.Published, "FocusDigiSign.exe"))
    End Sub

    <Fact>
    Public Sub PublishedVersionOtherThanThisOneBringsThePrompt()
        File.WriteAllText(versionFile, "99.0.0.0" & vbLf)
        Assert.Equal({"New Update is available! you want to update now?"}, Boxes(AddressOf checkUpdate))
    End Sub

    <Fact>
    Public Sub NothingPublishedOrTheSameVersionBringsNoPrompt()
        Assert.Empty(Boxes(AddressOf checkUpdate))
        ' Publishing the program assembly's own version must bring no prompt either.
        File.WriteAllText(versionFile, GetType(frmExeUpdate).Assembly.GetName().Version.ToString())
        Assert.Empty(Boxes(AddressOf checkUpdate))
    End Sub

    <Fact>
    Public Sub UpdateServiceDownIsPassedOverWithNoPrompt()
        Dim service As Object = Focus_DigiSign.My.MySettings.Default("UpdateService")
        ' Nothing is expected to listen on loopback port 1, so the request fails.
        Focus_DigiSign.My.MySettings.Default("UpdateService") = "http://127.0.0.1:1/focus/ERP"
        Try
            Assert.Empty(Boxes(AddressOf checkUpdate))
        Finally
            Focus_DigiSign.My.MySettings.Default("UpdateService") = service
        End Try
    End Sub

    <Fact>
    Public Sub UpdateDialogPutsThePublishedProgramInPlace()
        Dim current As Byte() = File.ReadAllBytes(exe)
        Dim published As Byte() = Text.Encoding.ASCII.GetBytes("the published build")
        File.WriteAllBytes(Path.Combine(Vendor.Published, "FocusDigiSign.exe"), published)
        Try
            ' Boxes closes the completion message, frmExeUpdate then closes itself, and ShowDialog
            ' returns.
            Dim texts As List(Of String) = Boxes(Sub() Call New frmExeUpdate().ShowDialog())
            Assert.Equal({"Update completed! The new version will run from the next start."}, texts)
            Assert.Equal(published, File.ReadAllBytes(exe))
            Assert.Equal(current, File.ReadAllBytes(oldExe))
        Finally
            ' The downloaded file is removed and the saved original is renamed back, restoring the
            ' test's build.
            File.Delete(exe)
            File.Move(oldExe, exe)
        End Try
    End Sub

    <Fact>
    Public Sub FailedDownloadIsToldAndLeavesTheProgramAsItWas()
        Dim current As Byte() = File.ReadAllBytes(exe)
        Dim texts As List(Of String) = Boxes(Sub() Call New frmExeUpdate().ShowDialog())
        Assert.StartsWith("Unable to download the update!", Assert.Single(texts))
        Assert.Equal(current, File.ReadAllBytes(exe))
        Assert.False(File.Exists(oldExe))
        Assert.False(File.Exists(folder & "/FocusDigiSign_New.exe"))
    End Sub
End Class
