<Collection("vendor")>
Public Class ActivationTests
    Inherits WindowTests(Of frmPasscode)

    <Fact>
    Public Sub SubmitIsRefusedByTheLicenceServiceAndWritesNoLicence()
        window.txtCdKey.Text = "ABCD-EFGH-IJKL-MNOP"
        window.txtPassCode.Text = "secret"
        Assert.Equal({"Invalid Cd-Key or Passcode. Contact Contoso Trade"}, Boxes(Sub() Handle(window, "btnSave_Click", EventArgs.Empty)))
        ' acc.xml is looked for in this test's working folder, which NewWorkingFolder made the
        ' current directory.
        Assert.False(File.Exists(Path.Combine(folder, "acc.xml")))
    End Sub

    <Fact>
    Public Sub SubmitWithAFieldEmptyAsksForBoth()
        window.txtCdKey.Text = "ABCD-EFGH-IJKL-MNOP"
        ' The passcode is left empty, so the single expected message is the request for both
        ' fields.
        Assert.Equal({"CD Key and Passcode required for Registering the software!"}, Boxes(Sub() Handle(window, "btnSave_Click", EventArgs.Empty)))
    End Sub

    <Fact>
    Public Sub TermsBoxEnablesSubmit()
        Assert.False(window.btnSave.Enabled)
        window.chkTerms.Checked = True
        Assert.True(window.btnSave.Enabled)
        window.chkTerms.Checked = False
        Assert.False(window.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub DbTypeEnablesItsFields()
        window.cmbDbType.Text = "MSA"
        Assert.True(window.txtDBPath.Enabled And window.btnBrowse.Enabled)
        Assert.False(window.txtRootUser.Enabled Or window.txtRootPwd.Enabled)
        ' A path typed while MSA is chosen is expected to be cleared once MSS is chosen, as the
        ' last assertion checks.
        window.txtDBPath.Text = "ERPMain.mdb"
        window.cmbDbType.Text = "LMY"
        Assert.True(window.txtRootUser.Enabled And window.txtRootPwd.Enabled)
        Assert.False(window.txtDBPath.Enabled Or window.btnBrowse.Enabled)
        window.cmbDbType.Text = "MSS"
        Assert.False(window.txtDBPath.Enabled Or window.btnBrowse.Enabled Or window.txtRootUser.Enabled Or window.txtRootPwd.Enabled)
        Assert.Equal("", window.txtDBPath.Text)
    End Sub
End Class
