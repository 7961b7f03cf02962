Imports TecnolanSEPA.Tec_pain_008_001_02
Imports TecnolanSEPA
Imports System.IO


''' <summary>
''' This is the main window. Each example item builds a remittance, writes it to a temp file, and
''' shows the example source in txtCodigo with the generated output in the right-hand panel.
''' </summary>
Public Class frmMain


    ''' <summary>
    ''' This builds a remittance with most optional elements filled, writes it to a temp file, then
    ''' shows Ejemplo1.txt in the code pane and the result beside it.
    ''' </summary>
    Private Sub TestGlobalPain000800102ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestGlobalPain000800102ToolStripMenuItem.Click
        'EJEMPLO y creación del XML a partir de datos cargados en diferentes funciones

        Dim miRemesa As New TecnolanSEPA.Tec_pain_008_001_02.RaizDelMensaje

        Dim miCabecera As New Cabecera
        'IdentificacioUnicaDelMensaje generadora de IDs
        miCabecera.IdentificacionDelMensaje = Utilidades.IdentificacionUnicaDelmensaje
        ' Now is local time, taken when this line runs.
        miCabecera.FechaHoraDeCreacion = Now
        miCabecera.NumeroDeOperaciones = "2"
        miCabecera.CtrlSumSpecified = True
        miCabecera.CtrlSum = 300.33D
        miCabecera.ParteIniciadora = New TecnolanSEPA.Tec_pain_008_001_02.ParteIniciadora()
        miCabecera.ParteIniciadora.Nm = "NOMBRE PARTE INICIADORA"
        miCabecera.ParteIniciadora.DireccionPostal = infDireccionPostal("ES", "DIRECCION PARTE INICIADORA 1", "DIRECCION PARTE INICIADORA 2")
        Dim miPersonaJuridica As New PersonaJuridica
        miPersonaJuridica.BICOrBEI = "BIC o BEI"
        Dim miPersonaJuridicaOtra As New PersonaJuridicaOtraIdentificacion
        With miPersonaJuridicaOtra
            .Id = "OTRA IDENTIFICACION PERSONA JURIDICA"
            .SchmeNm = New PersonaJuridicaOtraIdentificacionNombreDelEsquema()
            ' ItemElementName selects which choice Item stands for, so the two are always set
            ' together in this file.
            .SchmeNm.ItemElementName = ItemChoiceType.Propietario
            .SchmeNm.Item = "1234"
            .Issr = "PERSONA JURIDICA OTRA EMISOR"
        End With
        miPersonaJuridica.Othr = New PersonaJuridicaOtraIdentificacion() {miPersonaJuridicaOtra}


        Dim miPersonaFisica As New PersonaFisica
        miPersonaFisica.DtAndPlcOfBirth = infFechaLugarDeNacimiento(CDate("1990-12-18"), "MADRID", "MAJADAHONDA", "ES")
        Dim miPersonaFisicaOtra As New PersonaFisicaOtraIdentificacion
        With miPersonaFisicaOtra
            .Id = "Persona física otra Identificacion"
            .SchmeNm = New PersonaFisicaOtraIdentificacionNombreDelEsquema
            .SchmeNm.ItemElementName = ItemChoiceType1.Propietario
            .SchmeNm.Item = "XXXX"
            .Issr = "OTRA IDENTIFICACION EMISOR"
        End With
        miPersonaFisica.Othr = New PersonaFisicaOtraIdentificacion() {miPersonaFisicaOtra}
        miCabecera.ParteIniciadora.Id = New IdentificacionParteIniciadora
        ' Id.Item takes a PersonaJuridica here and a PersonaFisica elsewhere in this file, for
        ' example for UltmtCdtr below.
        miCabecera.ParteIniciadora.Id.Item = miPersonaJuridica
        miRemesa.Cabecera = miCabecera

        ' VB array bounds are upper indices, so misPagos(1) has two slots, 0 and 1.
        Dim misPagos(1) As InformacionDelPago 'aquí puedes poner todoas las operaciones que quieras
        For i As Integer = 0 To 0
            Dim miPago As New InformacionDelPago  'para aumentar mas operaciones
            With miPago
                .PmtInfId = "IDENTIFICACION DE LA INFORMACION DE PAGO " & i
                .PmtMtd = PaymentMethod2Code.DD
                .BtchBookgSpecified = True
                .BtchBookg = True
                .NbOfTxs = "3"
                .CtrlSumSpecified = True
                .CtrlSum = 2000D
                .InformacionDelTipoDePago = New InformacionDelTipoDePago
                .InformacionDelTipoDePago.SvcLvl = New NivelDeServicio
                .InformacionDelTipoDePago.SvcLvl.Item = "SEPA"
                .InformacionDelTipoDePago.LclInstrm = New InstrumentoLocal
                .InformacionDelTipoDePago.LclInstrm.Item = "CORE"
                .InformacionDelTipoDePago.SeqTpSpecified = True
                .InformacionDelTipoDePago.SeqTp = TipoDeSecuencia.RCUR
                .InformacionDelTipoDePago.CtgyPurp = New CategoriaDelProposito
                .InformacionDelTipoDePago.CtgyPurp.ItemElementName = ItemChoiceType6.Cd
                .InformacionDelTipoDePago.CtgyPurp.Item = "1234"
                .ReqdColltnDt = Now
                .Acreedor = New ParteIniciadora
                .Acreedor.Nm = "NOMBRE ACREEDOR"
                .Acreedor.DireccionPostal = infDireccionPostal("ES", "LINEA 1 DE DIRECCION", "LINEA 2 DE DIRECCION")
                .CuentaDelAcreedor = New CuentaBancaria
                .CuentaDelAcreedor.Id = New IdentificacionCuentaBancaria
                .CuentaDelAcreedor.Id.Item = "IBAN CUENTA DEL ACREEDOR"
                .CuentaDelAcreedor.Ccy = "EUR"
                .EntidadDelAcreedor = New EntidadFinanciera
                .EntidadDelAcreedor.FinInstnId = New EntidadFinancieraIdentificacion
                .EntidadDelAcreedor.FinInstnId.BIC = "BIC ENTIDAD ACREEDOR"
                .UltmtCdtr = New ParteIniciadora
                .UltmtCdtr.Nm = "ULTIMO ACREEDOR NOMBRE"
                .UltmtCdtr.Id = New IdentificacionParteIniciadora
                .UltmtCdtr.Id.Item = miPersonaFisica
                .ChrgBr = ChargeBearerType1Code.CRED
            End With
            'EL SIGUIENTE ES OBLIGATORIO EN SU FORMA MÁS COMPLETA AMQUE PUEDE SER VACIO
            'CAMBIADO A PARTIR DE V 1.1.2
            Dim AcreedorNuevo As New PersonaFisica
            Dim AcreedorOtraIdentificacion As New PersonaFisicaOtraIdentificacion
            AcreedorOtraIdentificacion.Id = "Identificación Acreedor Otra Identintificacion"
            AcreedorOtraIdentificacion.SchmeNm = New PersonaFisicaOtraIdentificacionNombreDelEsquema
            AcreedorOtraIdentificacion.SchmeNm.ItemElementName = ItemChoiceType1.Propietario
            AcreedorOtraIdentificacion.SchmeNm.Item = "Identificación Acreedor Nombre Esq propietario"
            AcreedorNuevo.Othr = New PersonaFisicaOtraIdentificacion() {AcreedorOtraIdentificacion}

            miPago.CdtrSchmeId = New ParteIniciadora
            miPago.CdtrSchmeId.Id = New IdentificacionParteIniciadora
            miPago.CdtrSchmeId.Id.Item = AcreedorNuevo


            ' As with misPagos, the bound 1 gives two slots, 0 and 1.
            Dim misOperaciones(1) As InformacionOperacionDeAdeudoDirecto
            For j As Integer = 0 To 0
                Dim miOperacion As New InformacionOperacionDeAdeudoDirecto
                With miOperacion
                    .IdentificacionDelPago = New IdentificacionDelPago
                    .IdentificacionDelPago.InstrId = "IDENTIFICADOR DE LA INSTRUCCION "
                    .IdentificacionDelPago.EndToEndId = "IDENTIFICADOR DE EXTREMOS A EXTREMO EXCESO"
                    .ChrgBrSpecified = True
                    .ChrgBr = ChargeBearerType1Code.CRED
                    .OperacionDeAdeudoDirecto = New OperacionDeAdeudoDirecto

                    .OperacionDeAdeudoDirecto.MndtRltdInf = New InformacionDelMandato
                    .OperacionDeAdeudoDirecto.MndtRltdInf.MndtId = "IDENTIFICACION DEL MANDATO"
                    .OperacionDeAdeudoDirecto.MndtRltdInf.DtOfSgntrSpecified = True
                    .OperacionDeAdeudoDirecto.MndtRltdInf.DtOfSgntr = Now
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntIndSpecified = True
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInd = True

                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls = New IdentificacionDelMandato
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlMndtId = "IDENTIFICACION DEL MANDATO ORIGINAL"


                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlCdtrSchmeId = New ParteIniciadora
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlCdtrSchmeId.Nm = "NOMBRE DEL ACREEDOR ORIGINAL"
                    Dim PropietarioNombreSH = New PersonaFisica
                    ' The array is sized (0), which gives one slot. It is filled at index 0 below
                    ' before being assigned to Othr.
                    Dim miPersonaFisicaOtrasSH(0) As PersonaFisicaOtraIdentificacion  'tengo que pasarle un objeto personafisicaotra y yo lo meto en una matriz
                    Dim mipersonaFisicaOtraIdSH As New PersonaFisicaOtraIdentificacion
                    mipersonaFisicaOtraIdSH.Id = "IDENTIFICACION PRIVADA"
                    mipersonaFisicaOtraIdSH.SchmeNm = New PersonaFisicaOtraIdentificacionNombreDelEsquema
                    mipersonaFisicaOtraIdSH.SchmeNm.ItemElementName = ItemChoiceType1.Propietario
                    mipersonaFisicaOtraIdSH.SchmeNm.Item = "Propietario nombre esquema"
                    miPersonaFisicaOtrasSH(0) = mipersonaFisicaOtraIdSH
                    PropietarioNombreSH.Othr = miPersonaFisicaOtrasSH

                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlCdtrSchmeId.Id = New IdentificacionParteIniciadora
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlCdtrSchmeId.Id.Item = PropietarioNombreSH

                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlDbtrAgt = New EntidadFinanciera
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlDbtrAgt.FinInstnId = New EntidadFinancieraIdentificacion
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlDbtrAgt.FinInstnId.Othr = New EntidadFinancieraIdentificacionOtra
                    .OperacionDeAdeudoDirecto.MndtRltdInf.AmdmntInfDtls.OrgnlDbtrAgt.FinInstnId.Othr.Id = "ENTIDAD DEL DEUDOR ORIGINAL IDENTIFICACION"

                    .OperacionDeAdeudoDirecto.MndtRltdInf.ElctrncSgntr = "FIRMA ELECTRONICAAAAA XXX CCCCC  CCCC NNNNN"

                    Dim PropietarioNombreCR = New PersonaFisica
                    Dim mipersonaFisicaOtraIdCR As New PersonaFisicaOtraIdentificacion
                    mipersonaFisicaOtraIdCR.Id = "IDENTIFICACION PRIVADA"
                    mipersonaFisicaOtraIdCR.SchmeNm = New PersonaFisicaOtraIdentificacionNombreDelEsquema
                    mipersonaFisicaOtraIdCR.SchmeNm.ItemElementName = ItemChoiceType1.Propietario
                    mipersonaFisicaOtraIdCR.SchmeNm.Item = "Propietario Nombre Esquema Acreedor"
                    PropietarioNombreCR.Othr = New PersonaFisicaOtraIdentificacion() {mipersonaFisicaOtraIdCR}

                    .OperacionDeAdeudoDirecto.CdtrSchmeId = New ParteIniciadora
                    .OperacionDeAdeudoDirecto.CdtrSchmeId.Id = New IdentificacionParteIniciadora
                    .OperacionDeAdeudoDirecto.CdtrSchmeId.Id.Item = PropietarioNombreCR

                    .UltmtCdtr = New ParteIniciadora
                    .UltmtCdtr.Nm = "NOMBRE ULTIMO ACREEDOR"
                    .UltmtCdtr.Id = New IdentificacionParteIniciadora
                    .UltmtCdtr.Id.Item = miPersonaJuridica
                    .EntidadDelDeudor = New EntidadFinanciera
                    .EntidadDelDeudor.FinInstnId = New EntidadFinancieraIdentificacion
                    .EntidadDelDeudor.FinInstnId.BIC = "BIC ENTIDAD DEUDOR"
                    .Deudor = New ParteIniciadora
                    .Deudor.Nm = "NOMBRE DEUDOR"
                    .Deudor.DireccionPostal = infDireccionPostal("ES", "LINEA 1 DE DIRECCION", "LINEA 2 DE DIRECCION")
                    .Deudor.Id = New IdentificacionParteIniciadora
                    .Deudor.Id.Item = miPersonaJuridica
                    .DbtrAcct = New CuentaBancaria
                    .DbtrAcct.Id = New IdentificacionCuentaBancaria
                    .DbtrAcct.Id.Item = "IBAN CUENTA DEL DEUDOR -------"
                    .UltmtDbtr = New ParteIniciadora
                    .UltmtDbtr.Nm = "NOMBRE ULTIMO DEUDOR"
                    .UltmtDbtr.Id = New IdentificacionParteIniciadora
                    .UltmtDbtr.Id.Item = miPersonaJuridica
                    .Proposito = New Proposito
                    .Proposito.ItemElementName = ItemChoiceType8.Cd
                    .Proposito.Item = "1234"

                    Dim miRegulatoryReporting3 As New RegulatoryReporting3
                    With miRegulatoryReporting3
                        .DbtCdtRptgIndSpecified = True
                        .DbtCdtRptgInd = RegulatoryReportingType1Code.DEBT
                        Dim miStructuredRegulatoryReporting31 As New StructuredRegulatoryReporting3
                        With miStructuredRegulatoryReporting31
                            .Cd = "ZZZ"
                            .Amt = infImporteOrdenado("EUR", 100500.5D)
                            .Inf = New String() {"INFORMACION DETALLE INF REGULATORIA"}
                        End With

                        .Dtls = New StructuredRegulatoryReporting3() {miStructuredRegulatoryReporting31}

                    End With

                    .RgltryRptg = New RegulatoryReporting3() {miRegulatoryReporting3}

                    .RmtInf = New Concepto
                    .RmtInf.Ustrd = New String() {"CONCEPTO NO ESTRUCTURADO 1", "CONCEPTO NO ESTRUCTURADO 2"}

                    Dim miStructuredRemittanceInform7 As New StructuredRemittanceInformation7
                    With miStructuredRemittanceInform7
                        .CdtrRefInf = New CreditorReferenceInformation2
                        .CdtrRefInf.Tp = New CreditorReferenceType2
                        .CdtrRefInf.Tp.CdOrPrtry = New CreditorReferenceType1Choice
                        .CdtrRefInf.Tp.Issr = "TIPO DE REFERENCIA EMISOR"
                        .CdtrRefInf.Ref = "REFERENCIA"
                    End With
                    .RmtInf.Strd = New StructuredRemittanceInformation7() {miStructuredRemittanceInform7}
                End With
                misOperaciones(j) = miOperacion
            Next
            miPago.DrctDbtTxInf = misOperaciones
            misPagos(i) = miPago
        Next
        miRemesa.PmtInf = misPagos
        ' Licencia is called on the root before GenerarXML in all three generating examples.
        miRemesa.Licencia("EMPRESA DE DEMOSTRACION", "YOUR_LICENSE_SERIAL", "YOUR_LICENSE_KEY")
        ' GetTempFileName creates an empty file with a .tmp name and returns its full path. That
        ' file is deleted, and its name with the extension .xml is the output file.
        Dim ArchivoTemporal As String = Path.GetTempFileName
        File.Delete(ArchivoTemporal)
        Dim ArchivoSalida As String = Path.ChangeExtension(ArchivoTemporal, "xml")
        ' Debug.Print is compiled only into builds with DEBUG defined, so other builds do not
        ' print the path.
        Debug.Print(ArchivoSalida)
        ' The path returned by GenerarXML, not the one passed in, decides what is shown below.
        ArchivoSalida = miRemesa.GenerarXML(ArchivoSalida)
        ' The example text is read after the XML file is written. A missing Ejemplo1.txt throws
        ' FileNotFoundException with the output already on disk and nothing shown. The relative
        ' name resolves against the current working directory, not the executable's folder.
        Dim codigo As String = File.ReadAllText("Ejemplo1.txt")
        txtCodigo.Text = codigo

        ' A returned name ending ".xml" goes to the browser and one ending ".jpg" goes to the
        ' picture box. EndsWith is case-sensitive here, so any other ending, ".XML" included,
        ' leaves both controls as they were.
        If ArchivoSalida.EndsWith(".xml") Then
            WebBrowser1.Visible = True
            PictureBox1.Visible = False
            ' Docking to Fill overrides the designer size of 159 by 130. Panel2's top padding of
            ' 30 keeps the browser below Label2, which sits at y 4 with height 26.
            WebBrowser1.Dock = DockStyle.Fill
            WebBrowser1.Navigate(ArchivoSalida)
        ElseIf ArchivoSalida.EndsWith(".jpg") Then
            ' Load reads the file synchronously. With SizeMode AutoSize the box takes the image's
            ' size, and Panel2's AutoScroll adds scroll bars when the image is larger than the
            ' panel.
            PictureBox1.Load(ArchivoSalida)
            ' The browser may still be docked to Fill from an earlier XML, so it is hidden rather
            ' than left under the image.
            WebBrowser1.Visible = False
            PictureBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' This only shows Ejemplo2.txt; no XML is built or written.
    ''' </summary>
    Private Sub TestGlobalPain000800102CargaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestGlobalPain000800102CargaToolStripMenuItem.Click
        'Creación de XML a partir de código y comentarios explicativos
        Dim codigo As String = File.ReadAllText("Ejemplo2.txt")
        ' Only the code pane changes; the browser or picture box keeps whatever an earlier example
        ' showed.
        txtCodigo.Text = codigo
    End Sub
    ''' <summary>
    ''' This builds two payment blocks, each with one direct-debit operation, using the long
    ''' property names, and shows Ejemplo3.txt beside the result.
    ''' </summary>
    Private Sub EmisiónDeRemesaDeRecibosDomiciliadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmisiónDeRemesaDeRecibosDomiciliadosToolStripMenuItem.Click
        'EJEMPLO MUY COMPLETO
        'ESTE CÓDIGO CONTIENE AMPLIOS COMENTARIOS Y NOTAS PARA DEJAR CLARO EL SIGNIFICADO
        'Y EL USO DE ESTA LIBRERÍA DE CLASES
        'ESTE EJEMPLO SE PLANTEA PARA CREAR UN DOMCUMENTO XML CON VARIAS OPERACIONES DE ADEUDO DIRECTO
        'ESTE CÓDIGO CON LAS MODIFICACIONES QUE SE DEBAN REALIZAR DE IDENTIFICACIÓN SE PUEDE USAR 
        'PARA IMPLEMENTAR UNA REMESA EN OTROS CODIGOS DE CLIENTE


        Dim miRemesa As New TecnolanSEPA.Tec_pain_008_001_02.RaizDelMensaje

        Dim miCabecera As New Cabecera
        With miCabecera

            'ESTOS DOS SON COMPLETAMENTE OBLIGATORIOS, IDENTIFICAN A NUESTRO EMISOR
            'EN ESTE CASO LA IDENTIFICACIÓN DEL MENSAJE ES OBLIGATORIA COPIAR LO QUE HAY AQUÍ
            'IdentificacioUnicaDelMensaje generadora de IDs
            'NOTA la fecha se debe modificar
            .IdentificacionDelMensaje = Utilidades.IdentificacionUnicaDelmensaje
            .FechaHoraDeCreacion = Now
            'number between 1,15 = alfanumérico number on max no numbers between 1,n indicano de operaciones de transacciones contenidas en la remesa
            .NumeroDeOperaciones = "2"

            .ParteIniciadora = New TecnolanSEPA.Tec_pain_008_001_02.ParteIniciadora()
            .ParteIniciadora.Nm = "EMPRESA DE PRUEBAS, S.A."

        End With

        Dim miPersonaJuridica As New PersonaJuridica
        With miPersonaJuridica
            Dim miPersonaJuridicaOtra As New PersonaJuridicaOtraIdentificacion
            With miPersonaJuridicaOtra
                .Id = "ES25001B0000000"
                .SchmeNm = New PersonaJuridicaOtraIdentificacionNombreDelEsquema()
                .SchmeNm.ItemElementName = ItemChoiceType.Propietario
                .SchmeNm.Item = "SEPA"
            End With
            .Othr = New PersonaJuridicaOtraIdentificacion() {miPersonaJuridicaOtra}
        End With

        miCabecera.ParteIniciadora.Id = New IdentificacionParteIniciadora
        miCabecera.ParteIniciadora.Id.Item = miPersonaJuridica
        miRemesa.Cabecera = miCabecera

        'Es obligatorio tener minimo una elemento de tipo PinInf en la raiz del mensaje, este es el que contendrá los subelementos 
        'enconces lo construimos llamando a funcion, cuando reel arrays de elementos ya que son varias instrucciones de adeudo
        Dim misPagos(1) As InformacionDelPago 'aquí puedes poner todoas las operaciones que quieras
        ' The bounds 0 To 1 match misPagos(1), so both slots are filled. Raising one bound without
        ' the other leaves Nothing entries or throws IndexOutOfRangeException.
        For i As Integer = 0 To 1 '<<<<<AQUÍ los elemetos dentro
            Dim miPago As New InformacionDelPago  'para aumentar mas operaciones
            With miPago
                ' "& i" converts the index to text, so the two payments get ids ending " 0" and "
                ' 1".
                .IdentificacionDeLaInformacionDelPago = "IDENTIFICACION DE LA INFORMACION DE PAGO " & i  'ESTO ES OBLIGATORIO EN CASO DE QUE SE ACEPTE EL CARGO EN CUENTA POR PARTE DEL DEUDOR
                .BtchBookgSpecified = True
                .BtchBookg = False
                .FechaDeCobro = Now
                ' CtrlSum is left unset and its Specified flag is False, unlike the first example,
                ' which sets both.
                .CtrlSumSpecified = False
                .InformacionDelTipoDePago = New InformacionDelTipoDePago

                'ES obligatorio definir los elementos de instrumento local (CORE) y NIVEL DE SERVICIO (SEPA)
                .InformacionDelTipoDePago.NivelDeServicio = New NivelDeServicio
                .InformacionDelTipoDePago.NivelDeServicio.Item = "SEPA"
                .InformacionDelTipoDePago.InstrumentoLocal = New InstrumentoLocal
                .InformacionDelTipoDePago.InstrumentoLocal.Item = "CORE"
                .InformacionDelTipoDePago.SeqTpSpecified = True
                'Presentar recibo pago único = 0 también se pondría OOFF
                'Presentar primer recibo de un pago periódico = 1
                'Presentar recibo de un pago periódico distinto del primero o del último = 2
                'Presentar último recibo de un pago periódico = 3
                .InformacionDelTipoDePago.SeqTp = TipoDeSecuencia.OOFF  '<<OJO!!! no es CtgyPurPrtry
                .InformacionDelTipoDePago.CategoriaDelProposito = New CategoriaDelProposito
                .InformacionDelTipoDePago.CategoriaDelProposito.ItemElementName = ItemChoiceType6.Cd
                ' Enum ToString yields the member name, here "UTIL".
                .InformacionDelTipoDePago.CategoriaDelProposito.Item = CodigoCategoriaDelProposito.UTIL.ToString

                'ES OBLIGATORIO IDENTIFICAR AL ACREEDOR

                .Acreedor = New ParteIniciadora
                .Acreedor.Nm = "NOMBRE ACREEDOR"

                .CuentaDelAcreedor = New CuentaBancaria
                .CuentaDelAcreedor.Id = New IdentificacionCuentaBancaria
                .CuentaDelAcreedor.Id.Item = "IBAN CUENTA DEL ACREEDOR"
                .EntidadDelAcreedor = New EntidadFinanciera
                .EntidadDelAcreedor.EntidadFinancieraIdentificacion = New EntidadFinancieraIdentificacion
                .EntidadDelAcreedor.EntidadFinancieraIdentificacion.BIC = "BIC ENTIDAD ACREEDOR"
                .IdentificacionDelAcreedor = New ParteIniciadora
                .IdentificacionDelAcreedor.Id = New IdentificacionParteIniciadora
                .IdentificacionDelAcreedor.Id.Item = miPersonaJuridica
            End With

            ' Each iteration builds an identical operation; only the payment id above differs
            ' between payments.
            Dim miOperacion As New InformacionOperacionDeAdeudoDirecto()
            With miOperacion
                'Otras operaciones (por ejemplo alguna en euros y otras en libras, bajar en contenido)
                '------------------------------------------------------------------------------------
                'ESTE PEDAZO DE TEXTO ES MUY IMPORTANTE Y VA A SER COPIADO
                'QUIERO DECIR PEGADO DESDE AQUÍ
                'ES ABSOLUTAMENTE OBLIGATORIO RELLENAR TODOS LOS DATOS DE IDENTIFICACION
                'DEL MANDATO Y DE LA TRANSACCION
                'TODOS LOS CAMPOS SON OBLIGATORIOS, SALVO EL CCY QUE PUEDE SER OPCIONAL PUEDE SER EN 
                'CASO DE ESPAÑA NO APARECER NUNCA (NO INFORMADO - SOLO EXISTE EL EUR) SI NO SE INFORMA
                'APARECERÁ UN ERROR POR VALIDACIÓN

                'DEBE DE NOTARSE QUE TODOS LOS ELEMENTOS POSIBLES, HAY ALGUNOS EN LOS QUE 
                'NO SABEMOS QUE DECIRLES, DEFINIDOS CON VALOR NULL PUEDEN SER SUSTITUIDOS

                .IdentificacionDelPago = New IdentificacionDelPago
                .IdentificacionDelPago.EndToEndId = "IDENTIFICADOR DE EXTREMOS A EXTREMO EXCESO"

                'La cantidad no debe expresarse obligatorioamente en miles
                ' The D suffix makes 205.88 a Decimal literal, so the cents are kept exactly
                ' rather than as the nearest Double.
                .ImporteOrdenado = infImporteOrdenado("EUR", 205.88D)
                .OperacionDeAdeudoDirecto = New OperacionDeAdeudoDirecto
                .OperacionDeAdeudoDirecto.InformacionDelMandato = New InformacionDelMandato
                .OperacionDeAdeudoDirecto.InformacionDelMandato.MndtId = "MANDATO02"
                .OperacionDeAdeudoDirecto.InformacionDelMandato.DtOfSgntrSpecified = True
                .OperacionDeAdeudoDirecto.InformacionDelMandato.DtOfSgntr = CDate("2013-12-31")
                .EntidadDelDeudor = New EntidadFinanciera
                .EntidadDelDeudor.FinInstnId = New EntidadFinancieraIdentificacion
                .EntidadDelDeudor.FinInstnId.BIC = "BSABESBBXXX"
                .Deudor = New ParteIniciadora
                .Deudor.Nm = "NOMBRE DEUDOR"
                .Deudor.Id = New IdentificacionParteIniciadora
                Dim miDeudor As New PersonaFisica  'el deudor es persona fisica y lleva nif
                With miDeudor
                    Dim miDeudorOtra As New PersonaFisicaOtraIdentificacion
                    With miDeudorOtra
                        .Id = "50555333J"
                        .Issr = "NIF"
                    End With
                    .Othr = New PersonaFisicaOtraIdentificacion() {miDeudorOtra}
                End With
                .Deudor.Id.Item = miDeudor
                .CuentaDelDeudor = New CuentaBancaria
                .CuentaDelDeudor.Id = New IdentificacionCuentaBancaria
                .CuentaDelDeudor.Id.Item = "IBAN DEUDOR "
                .Proposito = New Proposito
                .Proposito.ItemElementName = ItemChoiceType8.Cd
                ' As above, ToString gives the member name "UTIL".
                .Proposito.Item = CodigoDelProposito.UTIL.ToString
                .Concepto = New Concepto
                .Concepto.Ustrd = New String() {"CONCEPTO DEL ADEUDO DE PRUEBA"}
            End With
            ' A fresh one-element array is made per payment, so the payments share no operation
            ' list.
            miPago.InformacionOperacionDeAdeudoDirecto = New InformacionOperacionDeAdeudoDirecto() {miOperacion}
            misPagos(i) = miPago
        Next
        miRemesa.InformacionDelPago = misPagos
        '--------------------------------------------------
        'FIN TREMEDO BLOQUE 
        '-----------------------------------------------------------------
        Dim miDoc As New Document
        miRemesa.Licencia("EMPRESA DE DEMOSTRACION", "YOUR_LICENSE_SERIAL", "YOUR_LICENSE_KEY")
        miDoc.RaizDelMensaje = miRemesa
        Dim ArchivoTemporal As String = Path.GetTempFileName
        File.Delete(ArchivoTemporal)
        Dim ArchivoSalida As String = Path.ChangeExtension(ArchivoTemporal, "xml")            'Para automatizar este proceso
        ArchivoSalida = miRemesa.GenerarXML(ArchivoSalida)
        Dim codigo As String = File.ReadAllText("Ejemplo3.txt")
        txtCodigo.Text = codigo
        ' The same display rule applies as in the first example.
        If ArchivoSalida.EndsWith(".xml") Then
            WebBrowser1.Visible = True
            PictureBox1.Visible = False
            WebBrowser1.Dock = DockStyle.Fill
            WebBrowser1.Navigate(ArchivoSalida)

        ElseIf ArchivoSalida.EndsWith(".jpg") Then
            PictureBox1.Load(ArchivoSalida)
            WebBrowser1.Visible = False
            PictureBox1.Visible = True
        End If
    End Sub


    Private Sub LicenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenciaToolStripMenuItem.Click
        Dim frmLicencia As New frmLicencia
        ' ShowDialog is modal, so the main window takes no input until the licence form closes.
        frmLicencia.ShowDialog()
    End Sub

    Private Sub VerLaAyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerLaAyudaToolStripMenuItem.Click
        ' Process.Start opens the file with its associated program, resolved against the current
        ' working directory. A missing file or no program for PDF files raises Win32Exception.
        Process.Start("TecnolanSEPA.pdf")

    End Sub

    Private Sub AcercaDeTecnolanSEPAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeTecnolanSEPAToolStripMenuItem.Click
        Dim frmAcercaDe As New frmAcercaDeTecnolanSEPA
        ' ShowDialog is modal, as with the licence form.
        frmAcercaDe.ShowDialog()
    End Sub

    ''' <summary>
    ''' This builds a two-payment remittance like the previous example, but through the inf helper
    ''' functions, and shows Ejemplo4.txt beside the result.
    ''' </summary>
    Private Sub EmisiónDeRemesaAbreviadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmisiónDeRemesaAbreviadoToolStripMenuItem.Click
        'EJEMPLO ABREVIADO
        'ESTE ES SIMPLIFICADO USANDO LAS VERSIONES ABREVIADAS DE LAS FUNCIONES
        'NO TIENEN COMENTARIO Y RECOJEN LOS VALORES POR DEFECTO PARA USARSE


        Dim miRemesa As New TecnolanSEPA.Tec_pain_008_001_02.RaizDelMensaje


        'datos de la cabecera o cabeceras se estila poner una cabecera y punto
        Dim miCabecera As Cabecera = infDatosCabecera(Utilidades.IdentificacionUnicaDelmensaje, Now, "2", "EMPRESA DE PRUEBAS, S.A.")

        'array con una SOLA personaJuridica, donde irán los datos por defecto de la remesa
        Dim miPersonaJuridica As New PersonaJuridica
        With miPersonaJuridica
            ' Othr is a one-element array holding the single identification built by the helper.
            .Othr = New PersonaJuridicaOtraIdentificacion() {infPersonaJuridicaOtraIdentificacion("ES25001B0000000")}
        End With
        ' infDatosCabecera must return a Cabecera with ParteIniciadora already created, or this
        ' line throws NullReferenceException.
        miCabecera.ParteIniciadora.Id = New IdentificacionParteIniciadora
        miCabecera.ParteIniciadora.Id.Item = miPersonaJuridica
        miRemesa.Cabecera = miCabecera

        Dim misPagos(1) As InformacionDelPago
        'si quisiéramos poner mas facturas
        For i As Integer = 0 To 1 'cambiar en la segunda factura por ejemplo
            Dim infoPago As InformacionDelPago = infInformacionDelPago("IDENT. INF DE PAGO " & i, Now, "NOMBRE ACREEDOR", "IBAN CTA ACREEDOR", "BIC ENT ACREEDOR", miPersonaJuridica)
            ' This is set after the helper call, so it replaces any type-of-payment data the
            ' helper put there.
            infoPago.InformacionDelTipoDePago = infInformacionDelTipoDePago(TipoDeSecuencia.OOFF, CodigoCategoriaDelProposito.UTIL.ToString)

            'aquí se empiez ala complicación real, hay varios lugares donde poner informaciones sujetas a normas
            'y hay vatios lugares donde van las operaciones de remesa individual, veámoslo para el ejemplo
            'individualmenten por una parte la lista de operaciones que son parte de la remesa
            Dim miOperacion As InformacionOperacionDeAdeudoDirecto = infInformacionOperacionDeAdeudoDirecto("CONCEPTO IDENTIFICADOR DEL PAGO", 205.88D, "BSABESBBXXX", "IBAN DEUDOR", CodigoDelProposito.UTIL.ToString, New String() {"CONCEPTO DEL ADEUDO DE PRUEBA"})
            With miOperacion

                ' This relies on the helper having created OperacionDeAdeudoDirecto; if it is
                ' Nothing, this line throws NullReferenceException.
                .OperacionDeAdeudoDirecto.InformacionDelMandato = infInformacionDelMandato("IDENTIF DEL MANDATO", CDate("2013-12-31"))

                Dim miDeudor As New PersonaFisica
                miDeudor.Othr = New PersonaFisicaOtraIdentificacion() {infPersonaFisicaOtraIdentificacion("NIF", "50555333J")}
                ' This replaces any debtor the helper set with one carrying the natural-person
                ' identification built just above.
                .Deudor = infDeudor("NOMBRE DEUDOR", miDeudor)

            End With
            infoPago.InformacionOperacionDeAdeudoDirecto = New InformacionOperacionDeAdeudoDirecto() {miOperacion}
            misPagos(i) = infoPago
        Next
        miRemesa.InformacionDelPago = misPagos

        miRemesa.Licencia("EMPRESA DE DEMOSTRACION", "YOUR_LICENSE_SERIAL", "YOUR_LICENSE_KEY")
        Dim ArchivoTemporal As String = Path.GetTempFileName
        File.Delete(ArchivoTemporal)
        Dim ArchivoSalida As String = Path.ChangeExtension(ArchivoTemporal, "xml")            'Para automatizar este proceso
        ArchivoSalida = miRemesa.GenerarXML(ArchivoSalida)
        Dim codigo As String = File.ReadAllText("Ejemplo4.txt")
        txtCodigo.Text = codigo
        ' The same display rule applies as in the first example.
        If ArchivoSalida.EndsWith(".xml") Then
            WebBrowser1.Visible = True
            PictureBox1.Visible = False
            WebBrowser1.Dock = DockStyle.Fill
            WebBrowser1.Navigate(ArchivoSalida)

        ElseIf ArchivoSalida.EndsWith(".jpg") Then
            PictureBox1.Load(ArchivoSalida)
            WebBrowser1.Visible = False
            PictureBox1.Visible = True
        End If
    End Sub
End Class
