Imports System.ComponentModel

<Collection("vendor")>
Public Class RegistrationTests
    Inherits WindowTests(Of frmRegistration)

    ' Runs a box's Validating handler: the texts of the messages it shows, and whether it keeps the cursor there.
    Private Function Validate(handler As String) As Tuple(Of List(Of String), Boolean)
        ' One args object is passed in, so the Cancel value the handler sets can be read
        ' afterwards. It starts False.
        Dim e As New CancelEventArgs
        Return Tuple.Create(Boxes(Sub() Handle(window, handler, e)), e.Cancel)
    End Function

    <Fact>
    Public Sub SaveIsRefusedByTheLicenceServiceAndWritesNoLicence()
        window.txtCdKey.Text = "ABCD-EFGH-IJKL-MNOP"
        window.txtName.Text = "A NAME"
        window.txtEmail.Text = "a@b.example"
        ' The expected refusal text differs from the activation window's text for the same answer.
        Assert.Equal({"Invalid Cd Key! Please contact ZenneTro"}, Boxes(Sub() Handle(window, "btnSave_Click", EventArgs.Empty)))
        Assert.False(File.Exists(Path.Combine(folder, "acc.xml")))
    End Sub

    <Fact>
    Public Sub CdKeyMustBeThereAndNineteenLong()
        ' With the box empty, the blank message is shown and the cursor is held there.
        Assert.Equal(Tuple.Create(New List(Of String) From {"Cd Key cannot be Blank"}, True), Validate("txtCdKey_Validating"))
        window.txtCdKey.Text = "ABCD-EFGH"
        ' "ABCD-EFGH" has 9 characters, short of the 19 required.
        Assert.Equal(Tuple.Create(New List(Of String) From {"Invalid Cd key"}, True), Validate("txtCdKey_Validating"))
        window.txtCdKey.Text = "ABCD-EFGH-IJKL-MNOP"
        ' Four groups of four letters plus three dashes make 19 characters. This is accepted with
        ' no message and Cancel left False.
        Assert.Equal(Tuple.Create(New List(Of String), False), Validate("txtCdKey_Validating"))
    End Sub

    <Fact>
    Public Sub EmailMustBeThereAndWellFormed()
        Assert.Equal(Tuple.Create(New List(Of String) From {"Email Cannot be Blank"}, True), Validate("txtEmail_Validating"))
        window.txtEmail.Text = "nobody.example"
        Assert.Equal(Tuple.Create(New List(Of String) From {"Invalid Email id"}, True), Validate("txtEmail_Validating"))
        window.txtEmail.Text = "a@b.example"
        Assert.Equal(Tuple.Create(New List(Of String), False), Validate("txtEmail_Validating"))
    End Sub

    <Fact>
    Public Sub TypedLettersComeOutUpperCased()
        ' The handler is expected to rewrite KeyChar in this same args object, turning q into Q.
        Dim e As New KeyPressEventArgs("q"c)
        Handle(window, "frmRegistration_KeyPress", e)
        Assert.Equal("Q"c, e.KeyChar)
    End Sub

    <Fact>
    Public Sub LocalMySqlShowsItsUserAndPassword()
        window.cmbDB.Text = "LMY - Local MySql"
        ' Choosing the local MySQL entry shows both labels along with the root user and password
        ' boxes. Another entry hides all four.
        Assert.True(window.Label10.Visible And window.Label11.Visible And window.txtRootUser.Visible And window.txtRootPwd.Visible)
        window.cmbDB.Text = "MYS - MySql"
        Assert.False(window.Label10.Visible Or window.Label11.Visible Or window.txtRootUser.Visible Or window.txtRootPwd.Visible)
    End Sub

    <Fact>
    Public Sub TermsBoxEnablesSaveOnlyOnceACdKeyIsIn()
        ' With no CD key, ticking the terms box must leave Save disabled.
        window.chkTerms.Checked = True
        Assert.False(window.btnSave.Enabled)
        window.chkTerms.Checked = False
        window.txtCdKey.Text = "ABCD-EFGH-IJKL-MNOP"
        ' Once a key is in, ticking enables Save and unticking disables it again.
        window.chkTerms.Checked = True
        Assert.True(window.btnSave.Enabled)
        window.chkTerms.Checked = False
        Assert.False(window.btnSave.Enabled)
    End Sub
End Class
