Imports System.Security.Cryptography
Imports System.IO
Imports System.Management
Imports Microsoft.Win32

''' <summary>
''' Checks, installs and removes a licence bound to this machine; the name and the licence key are
''' stored encrypted under one local machine registry key, and the stored key counts as valid only
''' when it matches a value worked out from the name and the processor identifier.
''' </summary>
Public Class frmLicencia

    Private Sub frmLicencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim CpuId As String
        Dim stringBytes() As Byte
        Dim stringBase64 As String
        Dim kiL As String = ""
        Dim myLic As String = ""

        Dim kiLic As String

        Try
            ' Both values were written by btnInstLic_Click, encrypted with the pass "REGEDIT". If
            ' the key or a value is missing, or decryption fails, the exception is swallowed and
            ' the variable keeps its empty default, so the comparison below fails.
            kiL = Decrypt(My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\IMEKXR\8.0").GetValue("IDSNK"), "REGEDIT")
            myLic = Decrypt(My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\IMEKXR\8.0").GetValue("SNK"), "REGEDIT")
        Catch ex As Exception
        End Try

        CpuId = getCPU_ID()

        ' The expected key is the licence name encrypted with the processor-derived identifier as
        ' the pass, so the same name gives a different key on another machine.
        stringBase64 = Encrypt(kiL, CpuId)   'cifro la cadena origianl con mi clave particular(nombre de la licencia) y claveKey (CPU clavebase64 key)
        stringBytes = Convert.FromBase64String(stringBase64)      'desde base64 devuelvo la cadena a su forma original.

        ' BitConverter gives pairs like "3F-A0-..."; 26 characters are exactly the first 9 bytes
        ' (18 hex digits and 8 dashes). The ciphertext is at least 16 bytes, so kiLic is always 26
        ' characters and never equals an empty myLic.
        kiLic = Strings.Left(BitConverter.ToString(stringBytes), 26)

        If kiLic = myLic Then
            txtNombre.Text = kiL
            txtNombre.ReadOnly = True
            txtClaveLicencia.Text = myLic
            btnInstLic.Enabled = False
            btnDesInstLic.Enabled = True
        Else
            btnDesInstLic.Enabled = False
        End If

        ' The identifier is shown whether or not a licence is valid, because installing sends it
        ' to the server.
        txtIdentificador.Text = CpuId

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnInstLic_Click(sender As Object, e As EventArgs) Handles btnInstLic.Click
        If txtNombre.Text.Trim = "" Then
            MsgBox("El nombre no puede estar en blanco.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Administrator rights are checked first because the licence is written under
        ' LocalMachine.
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) = False Then
            MsgBox("Para instalar la licencia es ncesario tener derechos de administración sobre la máquina local.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create("http://webservices.licensing.example/licencias.aspx?M=I&E=" + txtNombre.Text.Trim + "&I=" + txtIdentificador.Text.Trim)
        Dim response As System.Net.WebResponse = request.GetResponse()

        Dim licKey As String = ""
        Using reader As New System.IO.StreamReader(response.GetResponseStream())
            licKey = reader.ReadToEnd()
        End Using

        ' The whole response body is shown, even when it is the refusal message.
        txtClaveLicencia.Text = licKey

        If licKey <> "NO HAY LICENCIAS DISPONIBLES" Then
            Dim licReg As RegistryKey
            ' CreateSubKey opens the key if it already exists, so installing again overwrites both
            ' values.
            licReg = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\IMEKXR\8.0")
            licReg.SetValue("IDSNK", Encrypt(txtNombre.Text, "REGEDIT"))
            licReg.SetValue("SNK", Encrypt(licKey, "REGEDIT"))

            btnInstLic.Enabled = False
            btnDesInstLic.Enabled = True

        End If


    End Sub

    Private Sub btnDesInstLic_Click(sender As Object, e As EventArgs) Handles btnDesInstLic.Click
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) = False Then
            MsgBox("Para desinstalar la licencia es ncesario tener derechos de administración sobre la máquina local.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Mode D asks the server to release the licence for this name and identifier.
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create("http://webservices.licensing.example/licencias.aspx?M=D&E=" + txtNombre.Text.Trim + "&I=" + txtIdentificador.Text.Trim)
        Dim response As System.Net.WebResponse = request.GetResponse()

        Dim desInstMsg As String = ""
        Using reader As New System.IO.StreamReader(response.GetResponseStream())
            desInstMsg = reader.ReadToEnd()
        End Using


        ' Only this exact reply deletes the local registry key; any other text leaves the stored
        ' licence in place.
        If desInstMsg = "DESINSTALADA LICENCIA" Then
            My.Computer.Registry.LocalMachine.DeleteSubKey("SOFTWARE\Microsoft\IMEKXR\8.0")
            txtClaveLicencia.Text = desInstMsg
        Else
            txtClaveLicencia.Text = "ERROR EN DESINSTALACION"
        End If

        ' The buttons are reset whatever the server answered.
        btnInstLic.Enabled = True
        btnDesInstLic.Enabled = False
    End Sub

    Private Function getCPU_ID() As String
        Dim CPUId As String = String.Empty

        Dim mc As ManagementClass = New ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        ' Only the ProcessorId of the first processor instance returned is kept; later instances
        ' are skipped by the empty check.
        For Each mo As ManagementObject In moc
            If CPUId = String.Empty Then
                CPUId = mo.Properties("ProcessorId").Value.ToString()
            End If
        Next

        Return chkChars(CPUId)
    End Function

    ''' <summary>
    ''' Replaces each character with the first digit of its character code, so the result is digits
    ''' only and as long as the input. For example, "0A" gives Asc 48 and 65, which becomes "46".
    ''' </summary>
    Private Function chkChars(ByVal Cad As String) As String
        Dim RtCad As String = ""

        For i As Integer = 1 To Cad.Length
            RtCad = RtCad + Strings.Left(CStr(Asc(Mid(Cad, i, 1))), 1)
        Next
        Return RtCad
    End Function
#Region "funciones encriptar y desencriptar"
    ''' <summary>
    ''' The salt, hash, iteration count, IV and key size are fixed, so the same text and pass always
    ''' produce the same Base64 output. The licence check in the Load handler relies on this to
    ''' recompute the key.
    ''' </summary>
    Private Function Encrypt(ByVal plainText As String, ByVal pass As String) As String
        '/Can be any string.
        Dim passPhrase As String = pass
        '/Can be any string.
        Dim saltValue As String = "x12xxZZ32"
        '/" can be SHA1 or MD5.
        Dim hashAlgorithm As String = "SHA1"
        '/Can be any number.
        Dim passwordIterations As Integer = 2
        '/Must be 16 ASCII characters long.
        Dim initVector As String = "@1B2c3D4e5F6g7H8"
        '/Can be 128, 192, or 256-bit
        Dim keySize As Integer = 256
        Dim initVectorBytes As Byte()
        Dim saltValueBytes As Byte()
        initVectorBytes = (System.Text.Encoding.ASCII.GetBytes(initVector))
        saltValueBytes = (System.Text.Encoding.ASCII.GetBytes(saltValue))
        Dim plainTextBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(plainText)
        Dim password As New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)
        ' 256 \ 8 = 32 bytes, which gives a 256-bit key.
        Dim keyBytes As Byte() = password.GetBytes(keySize \ 8)
        Dim symmetricKey As New RijndaelManaged()
        symmetricKey.Mode = CipherMode.CBC
        Dim encryptor As ICryptoTransform = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)
        Dim memoryStream As New MemoryStream()
        Dim cryptoStream As New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' FlushFinalBlock writes the padded last block. The ciphertext is the UTF-8 length rounded
        ' up to the next multiple of 16, for example 10 bytes become 16 and 16 bytes become 32.
        cryptoStream.FlushFinalBlock()
        ' The bytes are taken before the streams are closed.
        Dim cipherTextBytes As Byte() = memoryStream.ToArray()
        memoryStream.Close()
        cryptoStream.Close()
        Dim cipherText As String = Convert.ToBase64String(cipherTextBytes)
        Return cipherText
    End Function

    ''' <summary>
    ''' Reverses Encrypt and only works when every parameter below matches Encrypt's values and the
    ''' same pass is used.
    ''' </summary>
    Private Function Decrypt(ByVal cipherText As String, ByVal pass As String) As String
        Dim passPhrase As String = pass
        Dim saltValue As String = "x12xxZZ32"
        Dim hashAlgorithm As String = "SHA1"
        Dim passwordIterations As Integer = 2
        Dim initVector As String = "@1B2c3D4e5F6g7H8"
        Dim keySize As Integer = 256
        'Convert strings defining encryption key characteristics into byte
        Dim initVectorBytes As Byte()
        Dim saltValueBytes As Byte()
        initVectorBytes = (System.Text.Encoding.ASCII.GetBytes(initVector))
        saltValueBytes = (System.Text.Encoding.ASCII.GetBytes(saltValue))
        ' Non-Base64 or Nothing input throws here; the Load handler catches it.
        Dim cipherTextBytes As Byte() = Convert.FromBase64String(cipherText)
        Dim password As New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

        Dim keyBytes As Byte() = password.GetBytes(keySize \ 8)

        Dim symmetricKey As New RijndaelManaged()
        symmetricKey.Mode = CipherMode.CBC
        Dim decryptor As ICryptoTransform = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)
        Dim memoryStream As New MemoryStream(cipherTextBytes)
        Dim cryptoStream As New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)
        ' The buffer is the size of the ciphertext because the plaintext is never longer than it.
        Dim plainTextBytes As Byte() = New Byte(cipherTextBytes.Length - 1) {}

        ' decryptedByteCount leaves out the padding, so the string below is cut to the real
        ' plaintext length.
        Dim decryptedByteCount As Integer = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)
        memoryStream.Close()
        cryptoStream.Close()
        Dim plainText As String = System.Text.Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)
        Return plainText

    End Function
#End Region


End Class
