''' <summary>
''' Checks the pain.008 classes by serializing a remesa and reading the result back with LINQ to
''' XML. RemesaAMano builds one payment with one transaction, and most tests inspect it or change a
''' fresh copy before serializing again. Two tests compare whole serialized strings to show that the
''' ISO-named properties and the abbreviated functions produce exactly the output of the hand-built
''' remesa. One test drives GenerarXML without a valid licence and expects an image instead of the
''' XML file.
''' </summary>
Public Class PruebasLibreria
    ''' <summary>
    ''' Every element lookup is qualified with the pain.008.001.02 namespace because the serializer
    ''' puts all elements in it; an unqualified name would find nothing.
    ''' </summary>
    Private Shared ReadOnly iso As XNamespace = RaizDelMensaje.EspacioDeNombres
    ''' <summary>
    ''' A midnight date: it is written as 2013-12-31 in the date-only fields and as a full date-time
    ''' in CreDtTm.
    ''' </summary>
    Private Shared ReadOnly fecha As New DateTime(2013, 12, 31)

    ' El elemento CstmrDrctDbtInitn del documento que escribe GenerarXML.
    Private Shared Function RaizSerializada(remesa As RaizDelMensaje) As XElement
        ' Parses the same text GenerarXML would write and returns the child of Document, so
        ' callers start from GrpHdr and PmtInf.
        Return XDocument.Parse(remesa.Serializar()).Root.Element(iso + "CstmrDrctDbtInitn")
    End Function

    ''' <summary>
    ''' Local names only, in document order, so the order assertions compare plain strings.
    ''' </summary>
    Private Shared Function Nombres(elemento As XElement) As String()
        Return elemento.Elements().Select(Function(hijo) hijo.Name.LocalName).ToArray()
    End Function

    ' Una remesa de un pago y una operación, escrita a mano como la escribe el ejemplo 3.
    Private Shared Function RemesaAMano() As RaizDelMensaje
        ' The same PersonaJuridica object serves the initiating party and the creditor scheme, so
        ' its content is written twice.
        Dim juridica As New PersonaJuridica With {.Othr = {New PersonaJuridicaOtraIdentificacion With {.Id = "ES25001B0000000",
            .SchmeNm = New PersonaJuridicaOtraIdentificacionNombreDelEsquema With {.ItemElementName = ItemChoiceType.Propietario, .Item = "SEPA"}}}}
        ' Assigned through the XmlIgnore alias properties, so the string comparison in
        ' LosNombresLargosYLosIsoSonElMismoValor sets the aliases against the ISO names.
        Dim pago As New InformacionDelPago With {.IdentificacionDeLaInformacionDelPago = "PAGO 0", .BtchBookgSpecified = True, .BtchBookg = False, .FechaDeCobro = fecha,
            .InformacionDelTipoDePago = New InformacionDelTipoDePago With {.NivelDeServicio = New NivelDeServicio With {.Item = "SEPA"},
                .InstrumentoLocal = New InstrumentoLocal With {.Item = "CORE"}, .SeqTpSpecified = True, .SeqTp = TipoDeSecuencia.OOFF,
                .CategoriaDelProposito = New CategoriaDelProposito With {.ItemElementName = ItemChoiceType6.Cd, .Item = "UTIL"}},
            .Acreedor = New ParteIniciadora With {.Nm = "NOMBRE ACREEDOR"},
            .CuentaDelAcreedor = New CuentaBancaria With {.Id = New IdentificacionCuentaBancaria With {.Item = "IBAN ACREEDOR"}},
            .EntidadDelAcreedor = New EntidadFinanciera With {.EntidadFinancieraIdentificacion = New EntidadFinancieraIdentificacion With {.BIC = "BIC ACREEDOR"}},
            .IdentificacionDelAcreedor = New ParteIniciadora With {.Id = New IdentificacionParteIniciadora With {.Item = juridica}}}
        Dim deudor As New PersonaFisica With {.Othr = {New PersonaFisicaOtraIdentificacion With {.Id = "50555333J", .Issr = "NIF"}}}
        ' No ChrgBr or UltmtCdtr is set, so those elements are absent from the base document.
        Dim operacion As New InformacionOperacionDeAdeudoDirecto With {.IdentificacionDelPago = New IdentificacionDelPago With {.EndToEndId = "E2E"},
            .ImporteOrdenado = infImporteOrdenado("EUR", 205.88D),
            .OperacionDeAdeudoDirecto = New OperacionDeAdeudoDirecto With {.InformacionDelMandato = New InformacionDelMandato With {.MndtId = "MANDATO02", .DtOfSgntrSpecified = True, .DtOfSgntr = fecha}},
            .EntidadDelDeudor = New EntidadFinanciera With {.FinInstnId = New EntidadFinancieraIdentificacion With {.BIC = "BSABESBBXXX"}},
            .Deudor = New ParteIniciadora With {.Nm = "NOMBRE DEUDOR", .Id = New IdentificacionParteIniciadora With {.Item = deudor}},
            .CuentaDelDeudor = New CuentaBancaria With {.Id = New IdentificacionCuentaBancaria With {.Item = "IBAN DEUDOR"}},
            .Proposito = New Proposito With {.ItemElementName = ItemChoiceType8.Cd, .Item = "UTIL"},
            .Concepto = New Concepto With {.Ustrd = {"CONCEPTO"}}}
        pago.InformacionOperacionDeAdeudoDirecto = {operacion}
        Dim remesa As New RaizDelMensaje With {.Cabecera = New Cabecera With {.IdentificacionDelMensaje = "MSG1", .FechaHoraDeCreacion = fecha,
            .NumeroDeOperaciones = "1", .ParteIniciadora = New ParteIniciadora With {.Nm = "EMPRESA DE PRUEBAS, S.A.", .Id = New IdentificacionParteIniciadora With {.Item = juridica}}}}
        remesa.InformacionDelPago = {pago}
        Return remesa
    End Function

    <Fact>
    Public Sub LaRemesaSaleConLosNombresIsoEnElOrdenDelEsquema()
        Dim raiz As XElement = RaizSerializada(RemesaAMano())
        Assert.Equal(iso + "Document", raiz.Parent.Name)
        Assert.Equal({"GrpHdr", "PmtInf"}, Nombres(raiz))
        Assert.Equal({"MsgId", "CreDtTm", "NbOfTxs", "InitgPty"}, Nombres(raiz.Element(iso + "GrpHdr")))
        Dim pago As XElement = raiz.Element(iso + "PmtInf")
        ' PmtMtd appears although never assigned, because it has no Specified flag. NbOfTxs,
        ' CtrlSum and ChrgBr are missing because they stay Nothing or unspecified.
        Assert.Equal({"PmtInfId", "PmtMtd", "BtchBookg", "PmtTpInf", "ReqdColltnDt", "Cdtr", "CdtrAcct", "CdtrAgt", "CdtrSchmeId", "DrctDbtTxInf"}, Nombres(pago))
        Assert.Equal({"SvcLvl", "LclInstrm", "SeqTp", "CtgyPurp"}, Nombres(pago.Element(iso + "PmtTpInf")))
        Dim operacion As XElement = pago.Element(iso + "DrctDbtTxInf")
        Assert.Equal({"PmtId", "InstdAmt", "DrctDbtTx", "DbtrAgt", "Dbtr", "DbtrAcct", "Purp", "RmtInf"}, Nombres(operacion))
        Assert.Equal("PAGO 0", pago.Element(iso + "PmtInfId").Value)
        Assert.Equal("DD", pago.Element(iso + "PmtMtd").Value)
        Assert.Equal("2013-12-31", pago.Element(iso + "ReqdColltnDt").Value)
        Assert.Equal("OOFF", pago.Element(iso + "PmtTpInf").Element(iso + "SeqTp").Value)
        Assert.Equal("BIC ACREEDOR", pago.Element(iso + "CdtrAgt").Element(iso + "FinInstnId").Element(iso + "BIC").Value)
        Assert.Equal("EUR", operacion.Element(iso + "InstdAmt").Attribute("Ccy").Value)
        ' The decimal 205.88D keeps its two decimals and is written with a dot regardless of
        ' culture.
        Assert.Equal("205.88", operacion.Element(iso + "InstdAmt").Value)
        Assert.Equal("MANDATO02", operacion.Element(iso + "DrctDbtTx").Element(iso + "MndtRltdInf").Element(iso + "MndtId").Value)
        Assert.Equal("IBAN DEUDOR", operacion.Element(iso + "DbtrAcct").Element(iso + "Id").Element(iso + "IBAN").Value)
        Assert.Equal("CONCEPTO", operacion.Element(iso + "RmtInf").Element(iso + "Ustrd").Value)
    End Sub

    <Fact>
    Public Sub LosNombresLargosYLosIsoSonElMismoValor()
        Dim remesa As RaizDelMensaje = RemesaAMano()
        Dim pago As InformacionDelPago = remesa.PmtInf(0)
        Dim operacion As InformacionOperacionDeAdeudoDirecto = pago.DrctDbtTxInf(0)
        ' Rebuilds the remesa through the ISO-named properties, reusing the original sub-objects.
        ' BtchBookg is left at its default False, which serializes the same as the explicit False
        ' in RemesaAMano.
        Dim porIso As New RaizDelMensaje With {.Cabecera = remesa.Cabecera, .PmtInf = {New InformacionDelPago With {.PmtInfId = pago.PmtInfId,
            .BtchBookgSpecified = True, .ReqdColltnDt = pago.ReqdColltnDt, .Acreedor = pago.Acreedor, .CuentaDelAcreedor = pago.CuentaDelAcreedor,
            .InformacionDelTipoDePago = New InformacionDelTipoDePago With {.SvcLvl = pago.InformacionDelTipoDePago.SvcLvl, .LclInstrm = pago.InformacionDelTipoDePago.LclInstrm,
                .SeqTpSpecified = True, .SeqTp = TipoDeSecuencia.OOFF, .CtgyPurp = pago.InformacionDelTipoDePago.CtgyPurp},
            .EntidadDelAcreedor = New EntidadFinanciera With {.FinInstnId = pago.EntidadDelAcreedor.FinInstnId}, .CdtrSchmeId = pago.CdtrSchmeId,
            .DrctDbtTxInf = {New InformacionOperacionDeAdeudoDirecto With {.IdentificacionDelPago = operacion.IdentificacionDelPago,
                .ImporteOrdenado = operacion.ImporteOrdenado, .OperacionDeAdeudoDirecto = New OperacionDeAdeudoDirecto With {.MndtRltdInf = operacion.OperacionDeAdeudoDirecto.MndtRltdInf},
                .EntidadDelDeudor = operacion.EntidadDelDeudor, .Deudor = operacion.Deudor, .DbtrAcct = operacion.DbtrAcct,
                .Proposito = operacion.Proposito, .RmtInf = operacion.RmtInf}}}}}
        ' Comparing whole strings catches differences in order, namespaces and formatting, not
        ' only in values.
        Assert.Equal(remesa.Serializar(), porIso.Serializar())
    End Sub

    <Fact>
    Public Sub UnValorOpcionalSoloSaleConSuSpecified()
        Dim remesa As RaizDelMensaje = RemesaAMano()
        ' CtrlSum, the transaction ChrgBr and the signature date are assigned or cleared without
        ' their flags, so none of them may appear yet.
        remesa.Cabecera.CtrlSum = 205.88D
        remesa.PmtInf(0).DrctDbtTxInf(0).ChrgBr = ChargeBearerType1Code.CRED
        remesa.PmtInf(0).DrctDbtTxInf(0).OperacionDeAdeudoDirecto.MndtRltdInf.DtOfSgntrSpecified = False
        Dim raiz As XElement = RaizSerializada(remesa)
        Assert.Null(raiz.Element(iso + "GrpHdr").Element(iso + "CtrlSum"))
        Assert.Empty(raiz.Descendants(iso + "ChrgBr"))
        Assert.Empty(raiz.Descendants(iso + "DtOfSgntr"))

        ' Turning the flags on makes the same values appear. The payment-level ChrgBr needs no
        ' flag because its setter raises it.
        remesa.Cabecera.CtrlSumSpecified = True
        remesa.PmtInf(0).DrctDbtTxInf(0).ChrgBrSpecified = True
        remesa.PmtInf(0).ChrgBr = ChargeBearerType1Code.SLEV
        raiz = RaizSerializada(remesa)
        Assert.Equal("205.88", raiz.Element(iso + "GrpHdr").Element(iso + "CtrlSum").Value)
        ' SLEV comes first because the payment's ChrgBr precedes DrctDbtTxInf in document order.
        Assert.Equal({"SLEV", "CRED"}, raiz.Descendants(iso + "ChrgBr").Select(Function(e) e.Value))
    End Sub

    <Fact>
    Public Sub ElItemSaleConElElementoQueNombraSuEleccion()
        Dim remesa As RaizDelMensaje = RemesaAMano()
        ' The ultimate creditor gets a PersonaFisica whose scheme uses the Cd choice, the opposite
        ' of the Prtry choice in the creditor scheme.
        Dim fisica As New PersonaFisica With {.Othr = {New PersonaFisicaOtraIdentificacion With {.Id = "X",
            .SchmeNm = New PersonaFisicaOtraIdentificacionNombreDelEsquema With {.ItemElementName = ItemChoiceType1.Cd, .Item = "NIF"}}}}
        remesa.PmtInf(0).UltmtCdtr = New ParteIniciadora With {.Id = New IdentificacionParteIniciadora With {.Item = fisica}}
        Dim pago As XElement = RaizSerializada(remesa).Element(iso + "PmtInf")
        ' OrgId comes from the PersonaJuridica type and Prtry from ItemChoiceType.Propietario.
        Assert.Equal("SEPA", pago.Element(iso + "CdtrSchmeId").Element(iso + "Id").Element(iso + "OrgId").Element(iso + "Othr").Element(iso + "SchmeNm").Element(iso + "Prtry").Value)
        ' PrvtId comes from the PersonaFisica type and Cd from ItemChoiceType1.Cd.
        Assert.Equal("NIF", pago.Element(iso + "UltmtCdtr").Element(iso + "Id").Element(iso + "PrvtId").Element(iso + "Othr").Element(iso + "SchmeNm").Element(iso + "Cd").Value)
        Assert.Equal("UTIL", pago.Element(iso + "PmtTpInf").Element(iso + "CtgyPurp").Element(iso + "Cd").Value)
    End Sub

    <Theory>
    <InlineData("YOUR_LICENSE_SERIAL", "YOUR_LICENSE_KEY")>
    <InlineData(Nothing, Nothing)>
    Public Sub SinLicenciaValidaGenerarXmlDevuelveUnaImagenJpeg(serie As String, clave As String)
        ' A fresh file name in the temp folder keeps runs apart; GenerarXML derives the jpg path
        ' from it.
        Dim archivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        Dim remesa As RaizDelMensaje = RemesaAMano()
        remesa.Licencia("EMPRESA DE DEMOSTRACION", serie, clave)
        Dim resultado As String = remesa.GenerarXML(archivo)
        Assert.Equal(Path.ChangeExtension(archivo, ".jpg"), resultado)
        ' Without a licence, the .xml path must never be written.
        Assert.False(File.Exists(archivo))
        ' Opens the image to confirm it really holds JPEG data, not just a file with that
        ' extension.
        Using imagen As Drawing.Image = Drawing.Image.FromFile(resultado)
            Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, imagen.RawFormat.Guid)
        End Using
        File.Delete(resultado)
    End Sub

    <Fact>
    Public Sub LasFuncionesAbreviadasDanElMismoXmlQueLaRemesaAMano()
        ' Rebuilds RemesaAMano with the abbreviated functions, then fills in the parts they leave
        ' empty: the initiating party's Id, the payment type, the mandate and the debtor.
        Dim juridica As New PersonaJuridica With {.Othr = {infPersonaJuridicaOtraIdentificacion("ES25001B0000000")}}
        Dim remesa As New RaizDelMensaje With {.Cabecera = infDatosCabecera("MSG1", fecha, "1", "EMPRESA DE PRUEBAS, S.A.")}
        remesa.Cabecera.ParteIniciadora.Id = New IdentificacionParteIniciadora With {.Item = juridica}
        Dim pago As InformacionDelPago = infInformacionDelPago("PAGO 0", fecha, "NOMBRE ACREEDOR", "IBAN ACREEDOR", "BIC ACREEDOR", juridica)
        pago.InformacionDelTipoDePago = infInformacionDelTipoDePago(TipoDeSecuencia.OOFF, "UTIL")
        Dim operacion As InformacionOperacionDeAdeudoDirecto = infInformacionOperacionDeAdeudoDirecto("E2E", 205.88D, "BSABESBBXXX", "IBAN DEUDOR", "UTIL", {"CONCEPTO"})
        operacion.OperacionDeAdeudoDirecto.InformacionDelMandato = infInformacionDelMandato("MANDATO02", fecha)
        ' The issuer is passed first here, matching the parameter order of
        ' infPersonaFisicaOtraIdentificacion.
        operacion.Deudor = infDeudor("NOMBRE DEUDOR", New PersonaFisica With {.Othr = {infPersonaFisicaOtraIdentificacion("NIF", "50555333J")}})
        pago.InformacionOperacionDeAdeudoDirecto = {operacion}
        remesa.InformacionDelPago = {pago}
        ' Identical strings show that the defaults of the abbreviated functions match the
        ' hand-built values field for field.
        Assert.Equal(RemesaAMano().Serializar(), remesa.Serializar())
    End Sub

    <Fact>
    Public Sub CadaMensajeRecibeUnaIdentificacionNuevaDeHasta35Caracteres()
        ' Called twice to show that each call yields a new value.
        Dim primera As String = Utilidades.IdentificacionUnicaDelmensaje
        Assert.NotEqual(primera, Utilidades.IdentificacionUnicaDelmensaje)
        ' A GUID in N format gives 32 hex characters, within the 35 allowed.
        Assert.InRange(primera.Length, 1, 35)
    End Sub

End Class
