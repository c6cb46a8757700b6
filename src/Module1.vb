Module Module1
Public DrName As String = "DigiSign"
Public mCoCode As String = ""
Public isSigner As String = ""
Public VolumeNo As String = ""
<STAThread()>
Sub main()
    checkUpdate()
    If Not System.IO.File.Exists(Environment.CurrentDirectory & "\acc.xml") Then
        frmPasscode.ShowDialog()
    End If
    Dim curVol As String = GetDriveSerialNumber()
    getCoInfoFromServer()
    If curVol <> VolumeNo Then
        MsgBox("Unexpected error has occured!" & GetSupportWODB(), vbCritical, DrName)
        Environment.Exit(7)
    End If
    If isSigner <> "Y" Then
        MsgBox("Administrator has blocked your company!" & GetSupportWODB(), vbCritical, DrName)
        Environment.Exit(7)
    End If
    Dim scrptProc As Process
    If System.IO.File.Exists(Application.StartupPath & "\digiSign.exe") Then
        My.Computer.FileSystem.RenameFile(Application.StartupPath & "\digiSign.exe", "digiSign_Old.exe")
        System.IO.File.Delete(Application.StartupPath & "\digiSign_Old.exe")
    End If
    Dim exePath As String = Application.StartupPath & "\digiSign.exe"
    Using fs As New System.IO.FileStream(exePath, System.IO.FileMode.Create)
        fs.Write(My.Resources.digiSign, 0, My.Resources.digiSign.Length)
    End Using
    Dim scrptProcess1 As New ProcessStartInfo
    scrptProcess1.FileName = exePath
    scrptProcess1.Arguments = "d3x753rv"
    scrptProcess1.WorkingDirectory = Environment.CurrentDirectory
    scrptProc = Process.Start(scrptProcess1)
    scrptProc.WaitForInputIdle()
    End
End Sub
    Public Function VirtualDB() As ADODB.Recordset
        Dim virtualRS As New ADODB.Recordset
        With virtualRS
            .ActiveConnection = Nothing
            .CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            .LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
            .Fields.Append("co_Code", ADODB.DataTypeEnum.adVarChar, 255)
            .Fields.Append("UniqueNo", ADODB.DataTypeEnum.adVarChar, 255)
            .Fields.Append("isSigner", ADODB.DataTypeEnum.adVarChar, 255)
            .Open()
        End With
        Return virtualRS
    End Function
    Function GetDriveSerialNumber() As String
        Const FSO = "Scripting.FileSystemObject"
        Dim ser, v As Object, sn As Long
        v = CreateObject(FSO)
        ser = v.GetDrive(v.GetDriveName(AppDomain.CurrentDomain.BaseDirectory))
        With ser
            If .IsReady Then sn = .SerialNumber Else sn = -1
        End With
        ser = Nothing : v = Nothing
        GetDriveSerialNumber = Hex(sn)
    End Function
    Public Function Encrypt(ByVal plainText As String, _
                        ByVal passPhrase As String) As String

        ' Define string value that must be used as salt
        ' to encrypt the password. SALT can be any string,
        ' but must be the same when decrypting text
        ' initially encrypted with this method.
        ' Cannot be changed once specified.
        Dim saltValue As String = "packmyboxwithfivedozenliquorjugs"

        ' Define hash algorithm that will be used to
        ' encrypt the password.
        ' Allowed values are: "MD5" and "SHA1".
        ' Cannot be changed once specified.
        Dim hashAlgorithm As String = "SHA1"

        ' Define the number of iterations that will be used
        ' to encrypt the password. A higher number makes
        ' it more difficult (i.e. more time-consuming)
        ' to guess the password by launching a brute-force
        ' attack. The value should be in a range between
        ' 1 and Int32.MaxValue.
        ' Cannot be changed once specified.
        Dim passwordIterations As Integer = 2

        ' Define initialization vector (which must be
        ' at least 16 characters long). Again, IV can be
        ' any string, but must be exactly the same when used
        ' to decrypt text encoded with this method.
        ' Cannot be changed once specified.
        Dim initVector As String = "@1B2c3D4e5F6g7H8"

        ' Define key size to be used while encrypting the
        ' password. Allowed values are: 128, 192, and 256.
        ' Bigger key size makes it much more difficult to
        ' guess the password by launching a brute-force attack.
        ' Cannot be changed once specified.
        Dim keySize As Integer = 256

        ' Convert help strings into byte arrays. Let's make
        ' sure that help strings are NOT Unicode, otherwise
        ' encryption will not produce a portable string.
        Dim initVectorBytes As Byte()
        initVectorBytes = System.Text.Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = System.Text.Encoding.ASCII.GetBytes(saltValue)

        ' Convert plain text into a byte array.
        Dim plainTextBytes As Byte()
        plainTextBytes = System.Text.Encoding.UTF8.GetBytes(plainText)


        ' Derive password bytes from the password.
        Dim password As Security.Cryptography.PasswordDeriveBytes
        password = New Security.Cryptography.PasswordDeriveBytes(passPhrase, _
                                                 saltValueBytes, _
                                                 hashAlgorithm, _
                                                 passwordIterations)

        ' Convert password to a byte array with the required key size.
        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize \ 8)

        ' Initialize Rijndael key object.
        Dim symmetricKey As New Security.Cryptography.RijndaelManaged
        symmetricKey.Mode = Security.Cryptography.CipherMode.CBC

        ' Generate encryptor that will be used to encrypt the data.
        Dim encryptorTransform As Security.Cryptography.ICryptoTransform
        encryptorTransform = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)


        ' Prepare memory stream to hold encrypted data.
        Dim memoryStream As New System.IO.MemoryStream

        ' Define cryptographic stream which writes encrypted data into the memory stream.
        Dim cryptoStream As New Security.Cryptography.CryptoStream(memoryStream, _
                                                               encryptorTransform, _
                                                 Security.Cryptography.CryptoStreamMode.Write)

        ' Start encrypting.
        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)

        ' Finish encrypting.
        cryptoStream.FlushFinalBlock()

        ' Convert encrypted data from a memory stream 
        ' into a byte array.
        Dim cipherTextBytes As Byte()
        cipherTextBytes = memoryStream.ToArray()

        ' Close both streams.
        memoryStream.Close()
        cryptoStream.Close()

        ' Convert encrypted data into a base64-encoded string.
        Dim cipherText As String
        cipherText = Convert.ToBase64String(cipherTextBytes)

        ' Return encrypted string.
        Encrypt = cipherText
    End Function
    Public Function Decrypt(ByVal cipherText As String, _
                            ByVal passPhrase As String) As String
        On Error GoTo ErrorHandler

        ' Define string value that must be used as salt
        ' to encrypt the password. SALT can be any string,
        ' but must be the same when decrypting text
        ' initially encrypted with this method.
        ' Cannot be changed once specified.
        Dim saltValue As String = "packmyboxwithfivedozenliquorjugs"

        ' Define hash algorithm that will be used to
        ' encrypt the password.
        ' Allowed values are: "MD5" and "SHA1".
        ' Cannot be changed once specified.
        Dim hashAlgorithm As String = "SHA1"

        ' Define the number of iterations that will be used
        ' to encrypt the password. A higher number makes
        ' it more difficult (i.e. more time-consuming)
        ' to guess the password by launching a brute-force
        ' attack. The value should be in a range between
        ' 1 and Int32.MaxValue.
        ' Cannot be changed once specified.
        Dim passwordIterations As Integer = 2

        ' Define initialization vector (which must be
        ' at least 16 characters long). Again, IV can be
        ' any string, but must be exactly the same when used
        ' to decrypt text encoded with this method.
        ' Cannot be changed once specified.
        Dim initVector As String = "@1B2c3D4e5F6g7H8"

        ' Define key size to be used while encrypting the
        ' password. Allowed values are: 128, 192, and 256.
        ' Bigger key size makes it much more difficult to
        ' guess the password by launching a brute-force attack.
        ' Cannot be changed once specified.
        Dim keySize As Integer = 256

        ' Convert help strings into byte arrays. Let's make
        ' sure that help strings are NOT Unicode, otherwise
        ' encryption will not produce a portable string.
        Dim initVectorBytes As Byte()
        initVectorBytes = System.Text.Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = System.Text.Encoding.ASCII.GetBytes(saltValue)

        ' Convert cipher text into a byte array.
        Dim cipherTextBytes As Byte()
        cipherTextBytes = Convert.FromBase64String(cipherText)


        ' Derive password bytes from the password.
        Dim password As Security.Cryptography.PasswordDeriveBytes
        password = New Security.Cryptography.PasswordDeriveBytes(passPhrase, _
                                                 saltValueBytes, _
                                                 hashAlgorithm, _
                                                 passwordIterations)

        ' Convert password to a byte array with the required key size.
        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize \ 8)

        ' Initialize Rijndael key object.
        Dim symmetricKey As New Security.Cryptography.RijndaelManaged
        symmetricKey.Mode = Security.Cryptography.CipherMode.CBC

        ' Generate decryptor that will be used to decrypt the data.
        Dim decryptorTransform As Security.Cryptography.ICryptoTransform
        decryptorTransform = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

        ' Write cipher text into the stream.
        Dim memoryStream As New System.IO.MemoryStream(cipherTextBytes)

        ' Define cryptographic stream which reads
        ' decrypted data from the memory stream.
        Dim cryptoStream As New Security.Cryptography.CryptoStream(memoryStream, _
                                                               decryptorTransform, _
                                                 Security.Cryptography.CryptoStreamMode.Read)

        ' Define buffer to hold decrypted data.
        Dim plainTextBytes As Byte()
        ReDim plainTextBytes(cipherTextBytes.Length - 1)

        ' Start decrypting.
        Dim decryptedByteCount As Integer
        decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, _
                                               plainTextBytes.Length)

        ' Release memory.
        memoryStream.Close()
        cryptoStream.Close()

        ' Convert plain text into a string.
        Dim plainText As String
        plainText = System.Text.Encoding.UTF8.GetString(plainTextBytes, 0, _
                                                        decryptedByteCount)

        ' Return decrypted string.
        Return plainText
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, DrName)
        End
    End Function
    Function WriteLog(strLog As String, Optional fName As String = "") As Boolean
        Dim logFName As String = ""
        On Error GoTo logErrHdlr
        If fName = "" Then logFName = "ErrLog.log" Else logFName = fName
        If Not System.IO.File.Exists(Environment.CurrentDirectory + "\" + logFName) Then
            writeFile("", logFName)
        End If
        Using sw As System.IO.StreamWriter = System.IO.File.AppendText( _
           Environment.CurrentDirectory + "\" + logFName)
            sw.WriteLine(Now() & " :" & strLog)
        End Using
        WriteLog = True
        Exit Function
logErrHdlr:
        WriteLog = False
    End Function
    Function writeFile(ByVal text As String, ByVal fileName As String)
        On Error GoTo writeErrHdlr
        If System.IO.File.Exists(fileName) Then System.IO.File.Delete(fileName)
        System.IO.File.WriteAllText(fileName, text)
        Return True
writeErrHdlr:
        Return False
    End Function
    Public Function isInternetConnected() As Boolean
        Try
            Dim useragent As String = ""
            CUUHP_VB.UseUnsafeHeaderParsing(useragent)
            If My.Computer.Network.Ping(New Uri(My.Settings.LicenceService).Host) Then
                isInternetConnected = True
            Else
                isInternetConnected = False
            End If
        Catch err As Exception
            isInternetConnected = False
        End Try
    End Function
    Public Function PassGenerate() As String
        Static rng As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim minLength As Integer = 8
        Dim maxLength As Integer = 20
        Dim allowedChars As String = "abcdefghijklmnopqrstuvwxyz0123456789"
        ' Generate a new random password length.
        Dim length As Integer = SecureNext(rng, minLength, maxLength)
        ' Allocate a StringBuilder object.
        Dim password As New System.Text.StringBuilder()
        ' Add characters to the password.
        For i As Integer = 1 To length
            ' Get the index of the character to add to the password.
            Dim charIndex As Integer = SecureNext(rng, 0, allowedChars.Length)
            ' Add the character to the password.
            password.Append(allowedChars.Substring(charIndex, 1))
        Next
        ' Return the random password.
        Return password.ToString
    End Function
    Private Function SecureNext(rng As System.Security.Cryptography.RNGCryptoServiceProvider, minValue As Integer, maxValue As Integer) As Integer
        Dim buffer(3) As Byte
        rng.GetBytes(buffer)
        Return minValue + CInt(BitConverter.ToUInt32(buffer, 0) Mod CUInt(maxValue - minValue))
    End Function
    Function EmailChk(eId As String) As Boolean
        Try
            Dim tstEmail As New System.Net.Mail.MailAddress(eId)
            EmailChk = True
        Catch ex As Exception
            EmailChk = False
        End Try
    End Function
    Public Sub getCoInfoFromServer(Optional cCode As String = "")
        If isInternetConnected() Then
            Dim webClient As New System.Net.WebClient
            Dim ftpFound As Boolean = False
            If cCode = "" Then
                cCode = mCoCode
            Else
                cCode = cCode
            End If
            Try
                If System.IO.File.Exists(Environment.CurrentDirectory & "\acc.xml") Then
                    Dim stRS As New ADODB.Recordset
                    stRS.Open(Environment.CurrentDirectory & "\acc.xml", "Provider=MSPersist;", ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic, 256)
                    If Not stRS.EOF Then
                        VolumeNo = Decrypt(stRS.Fields("UniqueNo").Value, "YOUR-LICENSE-PASSPHRASE")
                        mCoCode = Decrypt(stRS.Fields("co_Code").Value, VolumeNo)
                        isSigner = Decrypt(stRS.Fields("isSigner").Value, VolumeNo)
                        cCode = mCoCode
                    End If
                End If
                Dim result As String = webClient.DownloadString(My.Settings.LicenceService & "/getCred.aspx?CdKey=" & cCode)
                If (result <> "NO" And result <> "Cd Key is required") And InStr(result, mCoCode) > 0 Then
                    Dim tmpArr() As String = Split(result, "$")
                    If tmpArr(14) = "Y" Then
                        Dim stRS As New ADODB.Recordset
                        stRS.Open(Environment.CurrentDirectory & "\acc.xml", "Provider=MSPersist;", ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic, 256)
                        stRS.AddNew()
                        Dim curVol As String = GetDriveSerialNumber()
                        stRS.Fields("co_Code").Value = Encrypt(cCode, curVol)
                        stRS.Fields("UniqueNo").Value = Encrypt(curVol, "YOUR-LICENSE-PASSPHRASE")
                        stRS.Fields("isSigner").Value = Encrypt(tmpArr(14), curVol)
                        stRS.Save(Environment.CurrentDirectory & "\acc.xml", ADODB.PersistFormatEnum.adPersistXML)
                        stRS.Close()
                    Else
                        MsgBox("Administrator has blocked your Company!" & vbCrLf & GetSupportWODB(), vbCritical, DrName)
                        Environment.Exit(7)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    Function GetSupportWODB() As String
        Dim dbErr As String = ""
        dbErr = "Contact : +1 555 0100" & vbCrLf
        dbErr = dbErr & "Sample Software Private Limited" & vbCrLf
        dbErr = dbErr & "1 Example Street, Sample City - 000000" & vbCrLf
        dbErr = dbErr & "Email: info@vendor.example" & vbCrLf
        Return dbErr
    End Function
    Sub checkUpdate()
        If isInternetConnected() Then
            Dim curVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            Dim webClient As New System.Net.WebClient
            Dim result As String = ""
            Try
                result = webClient.DownloadString(My.Settings.UpdateService & "/GetdigiVersion.asp")
            Catch ex As System.Net.WebException
            End Try
            If result <> "" And curVersion <> result Then
                If MsgBox("New Update is available! you want to update now?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, DrName) = MsgBoxResult.Yes Then
                    frmExeUpdate.ShowDialog()
                End If
            End If
        End If
    End Sub
End Module
