<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Los trabajos del programa a través de sus menús y ventanas.
Public Class PruebasPrograma

    ' Llama a abrir, que muestra un diálogo modal de tipo T, y cuando aparece le aplica accion,
    ' que debe cerrarlo; si sigue abierto dos segundos después, la prueba falla.
    Private Shared Function Dialogo(Of T As Form)(abrir As Action, accion As Action(Of T)) As T
        ' Holds the dialog once found, the exception to rethrow, and how many 200 ms ticks it has
        ' stayed open after the action ran.
        Dim abierto As T = Nothing, fallo As Exception = Nothing, esperas As Integer = 0
        Using reloj As New Timer With {.Interval = 200}
            ' The modal dialog runs its own message loop while abrir blocks, so this Tick handler
            ' still fires on the UI thread and can reach the dialog.
            AddHandler reloj.Tick,
                Sub()
                    If abierto IsNot Nothing Then
                        esperas += 1
                        ' The first tick that finds the dialog applies accion; after that, ten
                        ' more ticks (10 × 200 ms = 2000 ms) are allowed before it is forced shut.
                        If esperas < 10 Then Return
                        ' If accion already threw, its exception is kept over the timeout message.
                        fallo = If(fallo, New Exception("El diálogo no se cerró."))
                        abierto.Close()
                        Return
                    End If
                    abierto = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                    If abierto Is Nothing Then Return
                    Try
                        accion(abierto)
                    Catch ex As Exception
                        ' The dialog is left open here, so the timer closes it later and this
                        ' exception is what gets rethrown.
                        fallo = ex
                    End Try
                End Sub
            reloj.Start()
            abrir()
        End Using
        ' Runs only after abrir has returned, which means the dialog has closed.
        If fallo IsNot Nothing Then Throw fallo
        Return abierto
    End Function

    <Fact>
    Public Sub ElProgramaArrancaConFrmMain()
        ' Run blocks until the main form closes; Dialogo finds frmMain in OpenForms and closes it,
        ' which ends Run.
        Dim principal As frmMain = Dialogo(Of frmMain)(Sub() Call New Global.TestSEPA.My.MyApplication().Run(New String() {}), Sub(f) f.Close())
        Assert.NotNull(principal)
    End Sub

    <Theory>
    <InlineData("TestGlobalPain000800102ToolStripMenuItem", "Ejemplo1.txt")>
    <InlineData("EmisiónDeRemesaDeRecibosDomiciliadosToolStripMenuItem", "Ejemplo3.txt")>
    <InlineData("EmisiónDeRemesaAbreviadoToolStripMenuItem", "Ejemplo4.txt")>
    Public Sub CadaEjemploMuestraSuCodigoYLaImagenDelXml(elemento As String, ejemplo As String)
        Using principal As New frmMain
            principal.Show()
            ' DropDownItems is indexed by the item's Name, so elemento must match a menu item's
            ' name exactly.
            principal.XMLToolStripMenuItem.DropDownItems(elemento).PerformClick()
            ' The example files are read from the test's working directory.
            Assert.Equal(File.ReadAllText(ejemplo), principal.txtCodigo.Text)
            Assert.True(principal.PictureBox1.Visible)
            Assert.False(principal.WebBrowser1.Visible)
            ' Compares the image's raw format GUID, so any JPEG passes whatever its content.
            Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, principal.PictureBox1.Image.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub ElEjemploDeCargaSoloMuestraSuCodigo()
        Using principal As New frmMain
            principal.Show()
            principal.TestGlobalPain000800102CargaToolStripMenuItem.PerformClick()
            Assert.Equal(File.ReadAllText("Ejemplo2.txt"), principal.txtCodigo.Text)
            Assert.False(principal.PictureBox1.Visible)
            Assert.Null(principal.PictureBox1.Image)
        End Using
    End Sub

    <Fact>
    Public Sub LaAyudaQueAbreElMenuEsUnPdfDeLaCarpetaDeTrabajo()
        ' Only checks that the file's first four characters are the PDF signature.
        Assert.Equal("%PDF", File.ReadAllText("TecnolanSEPA.pdf").Substring(0, 4))
    End Sub

    <Fact>
    Public Sub AcercaDeSeAbreYSuBotonLoCierra()
        Using principal As New frmMain
            ' PerformClick is passed as the Action that opens the modal About box.
            Dim acerca As frmAcercaDeTecnolanSEPA = Dialogo(Of frmAcercaDeTecnolanSEPA)(
                AddressOf principal.AcercaDeTecnolanSEPAToolStripMenuItem.PerformClick, Sub(f) f.btnAceptar.PerformClick())
            Assert.Equal("TecnolanSEPA", acerca.lblProducto.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LicenciaMuestraElIdentificadorSinLicenciaYCancelarLaCierra()
        Using principal As New frmMain
            Dialogo(Of frmLicencia)(AddressOf principal.LicenciaToolStripMenuItem.PerformClick,
                Sub(f)
                    ' With no license installed, the identifier must be exactly sixteen digits.
                    Assert.Matches("^[0-9]{16}$", f.txtIdentificador.Text)
                    Assert.False(f.btnDesInstLic.Enabled)
                    f.btnCancel.PerformClick()
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub InstalarLicenciaMuestraLaNegativaDelServidorYNoGuardaNada()
        ' Como el arranque del programa (autenticación Windows), y el servidor sustituto como proxy.
        Threading.Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        ' Routes the program's HTTP license requests to the local server started below.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:18089")
        Using servidor As Process = Process.Start(New ProcessStartInfo("mono", "ServidorLicencias.exe 18089") With {.UseShellExecute = False, .RedirectStandardOutput = True}),
              principal As New frmMain
            Try
                ' Keeps reading the redirected output so the server does not stall on a full pipe.
                servidor.BeginOutputReadLine()
                ' Polls the port up to 50 times, 100 ms apart (about five seconds); if it never
                ' answers, the loop simply ends.
                For intento As Integer = 1 To 50
                    Try
                        Using New Net.Sockets.TcpClient("127.0.0.1", 18089)
                        End Using
                        Exit For
                    Catch ex As Net.Sockets.SocketException
                        Threading.Thread.Sleep(100)
                    End Try
                Next
                Dialogo(Of frmLicencia)(AddressOf principal.LicenciaToolStripMenuItem.PerformClick,
                    Sub(f)
                        f.txtNombre.Text = "EMPRESA DE PRUEBAS"
                        f.btnInstLic.PerformClick()
                        Assert.Equal("NO HAY LICENCIAS DISPONIBLES", f.txtClaveLicencia.Text)
                        Assert.False(f.btnDesInstLic.Enabled)
                        f.btnCancel.PerformClick()
                    End Sub)
            Finally
                ' Runs even when an assertion inside the dialog throws, so the server process does
                ' not outlive the test.
                servidor.Kill()
            End Try
        End Using
        ' Once the refused installation is done, this registry key must not exist.
        Assert.Null(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\IMEKXR\8.0"))
    End Sub

End Class
