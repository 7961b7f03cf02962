Namespace Tec_pain_008_001_02

    ''' <summary>
    ''' Raíz del mensaje (CstmrDrctDbtInitn): la cabecera y los bloques de pago de la remesa.
    ''' </summary>
    Public Class RaizDelMensaje
        Public Const EspacioDeNombres As String = "urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"

        Private nombreLicencia, serieLicencia, claveLicencia As String

        <XmlElement("GrpHdr")> Public Property Cabecera As Cabecera
        <XmlElement("PmtInf")> Public Property PmtInf As InformacionDelPago()
        <XmlIgnore> Public Property InformacionDelPago As InformacionDelPago()
            Get
                Return PmtInf
            End Get
            Set(value As InformacionDelPago())
                PmtInf = value
            End Set
        End Property

        ''' <summary>
        ''' Registra la licencia del usuario: nombre, número de serie (identificador de la máquina)
        ''' y clave.
        ''' </summary>
        Public Sub Licencia(ByVal nombre As String, ByVal serie As String, ByVal clave As String)
            nombreLicencia = nombre
            serieLicencia = serie
            claveLicencia = clave
        End Sub

        ''' <summary>
        ''' Genera el documento XML. Con licencia válida lo escribe en archivo y devuelve archivo;
        ''' sin ella dibuja el mismo texto en una imagen JPEG junto a archivo y devuelve su ruta.
        ''' </summary>
        Public Function GenerarXML(ByVal archivo As String) As String
            Dim xml As String = Serializar()
            If LicenciaValida() Then
                File.WriteAllText(archivo, xml)
                Return archivo
            End If

            Dim imagen As String = Path.ChangeExtension(archivo, ".jpg")
            Using fuente As New Font(FontFamily.GenericMonospace, 9)
                Dim medida As SizeF
                Using muestra As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(muestra)
                    medida = g.MeasureString(xml, fuente)
                End Using
                Using dibujo As New Bitmap(CInt(medida.Width) + 20, CInt(medida.Height) + 20), g As Graphics = Graphics.FromImage(dibujo)
                    g.Clear(Color.White)
                    g.DrawString(xml, fuente, Brushes.Black, 10, 10)
                    dibujo.Save(imagen, Imaging.ImageFormat.Jpeg)
                End Using
            End Using
            Return imagen
        End Function

        ''' <summary>
        ''' El documento pain.008.001.02 en texto, tal como lo escribe GenerarXML.
        ''' </summary>
        Friend Function Serializar() As String
            Dim espacios As New XmlSerializerNamespaces()
            espacios.Add("", EspacioDeNombres)
            Dim ajustes As New XmlWriterSettings With {.Indent = True, .Encoding = New UTF8Encoding(False)}
            Using memoria As New MemoryStream()
                Using escritor As XmlWriter = XmlWriter.Create(memoria, ajustes)
                    Dim serializador As New XmlSerializer(GetType(Document), EspacioDeNombres)
                    serializador.Serialize(escritor, New Document With {.RaizDelMensaje = Me}, espacios)
                End Using
                Return Encoding.UTF8.GetString(memoria.ToArray())
            End Using
        End Function

        ' La misma regla que aplica frmLicencia a una licencia instalada, con la serie como
        ' identificador de la máquina.
        Private Function LicenciaValida() As Boolean
            If nombreLicencia Is Nothing OrElse serieLicencia Is Nothing OrElse claveLicencia Is Nothing Then Return False
            Dim bytes As Byte() = Convert.FromBase64String(Encrypt(nombreLicencia, serieLicencia))
            Return claveLicencia = Strings.Left(BitConverter.ToString(bytes), 26)
        End Function

        ' El cifrado de frmLicencia (Rijndael CBC, clave derivada de pass).
        Private Shared Function Encrypt(ByVal plainText As String, ByVal pass As String) As String
            Dim password As New PasswordDeriveBytes(pass, Encoding.ASCII.GetBytes("x12xxZZ32"), "SHA1", 2)
            Using symmetricKey As New RijndaelManaged()
                symmetricKey.Mode = CipherMode.CBC
                Dim encryptor As ICryptoTransform = symmetricKey.CreateEncryptor(password.GetBytes(256 \ 8), Encoding.ASCII.GetBytes("@1B2c3D4e5F6g7H8"))
                Dim plainTextBytes As Byte() = Encoding.UTF8.GetBytes(plainText)
                Return Convert.ToBase64String(encryptor.TransformFinalBlock(plainTextBytes, 0, plainTextBytes.Length))
            End Using
        End Function
    End Class

End Namespace
