Namespace Tec_pain_008_001_02

    ''' <summary>
    ''' Versiones abreviadas: cada función devuelve el elemento ya relleno con los valores por
    ''' defecto de una remesa SEPA CORE en euros.
    ''' </summary>
    Public Module FuncionesAbreviadas

        ''' <summary>
        ''' Builds a group header with only the message id, creation time, transaction count and
        ''' initiating party name. CtrlSumSpecified stays False, so no CtrlSum is written. The
        ''' initiating party gets no Id, which the caller adds afterwards.
        ''' </summary>
        Public Function infDatosCabecera(ByVal id As String, ByVal fechaHora As DateTime, ByVal numeroDeOperaciones As String, ByVal nombreParteIniciadora As String) As Cabecera
            Return New Cabecera With {.IdentificacionDelMensaje = id, .FechaHoraDeCreacion = fechaHora, .NumeroDeOperaciones = numeroDeOperaciones,
                .ParteIniciadora = New ParteIniciadora With {.Nm = nombreParteIniciadora}}
        End Function

        ''' <summary>
        ''' Always produces exactly two AdrLine entries, linea1 first, each written as its own
        ''' AdrLine element.
        ''' </summary>
        Public Function infDireccionPostal(ByVal pais As String, ByVal linea1 As String, ByVal linea2 As String) As DireccionPostal
            Return New DireccionPostal With {.Ctry = pais, .AdrLine = New String() {linea1, linea2}}
        End Function

        ''' <summary>
        ''' BirthDt is serialized as a date only, so any time part of fecha is dropped.
        ''' </summary>
        Public Function infFechaLugarDeNacimiento(ByVal fecha As DateTime, ByVal provincia As String, ByVal ciudad As String, ByVal pais As String) As FechaLugarDeNacimiento
            Return New FechaLugarDeNacimiento With {.BirthDt = fecha, .PrvcOfBirth = provincia, .CityOfBirth = ciudad, .CtryOfBirth = pais}
        End Function

        ''' <summary>
        ''' The currency goes into the Ccy attribute and the amount into the element text as given,
        ''' with no check of either. For example, 205.88D is written as 205.88.
        ''' </summary>
        Public Function infImporteOrdenado(ByVal moneda As String, ByVal importe As Decimal) As ImporteOrdenado
            Return New ImporteOrdenado With {.Ccy = moneda, .Value = importe}
        End Function

        ''' <summary>
        ''' The scheme name is a proprietary choice: ItemChoiceType.Propietario makes the value SEPA
        ''' come out inside Prtry rather than Cd.
        ''' </summary>
        Public Function infPersonaJuridicaOtraIdentificacion(ByVal id As String) As PersonaJuridicaOtraIdentificacion
            Return New PersonaJuridicaOtraIdentificacion With {.Id = id,
                .SchmeNm = New PersonaJuridicaOtraIdentificacionNombreDelEsquema With {.ItemElementName = ItemChoiceType.Propietario, .Item = "SEPA"}}
        End Function

        ''' <summary>
        ''' BtchBookg is set to False and flagged as specified, so it is written as false rather
        ''' than omitted. The given PersonaJuridica is placed by reference under CdtrSchmeId, where
        ''' its type selects OrgId. PmtTpInf and the transactions stay Nothing for the caller to
        ''' set.
        ''' </summary>
        Public Function infInformacionDelPago(ByVal id As String, ByVal fechaCobro As DateTime, ByVal nombreAcreedor As String, ByVal ibanAcreedor As String, ByVal bicAcreedor As String, ByVal personaJuridica As PersonaJuridica) As InformacionDelPago
            Return New InformacionDelPago With {.PmtInfId = id, .BtchBookgSpecified = True, .BtchBookg = False, .ReqdColltnDt = fechaCobro,
                .Acreedor = New ParteIniciadora With {.Nm = nombreAcreedor},
                .CuentaDelAcreedor = New CuentaBancaria With {.Id = New IdentificacionCuentaBancaria With {.Item = ibanAcreedor}},
                .EntidadDelAcreedor = New EntidadFinanciera With {.FinInstnId = New EntidadFinancieraIdentificacion With {.BIC = bicAcreedor}},
                .CdtrSchmeId = New ParteIniciadora With {.Id = New IdentificacionParteIniciadora With {.Item = personaJuridica}}}
        End Function

        ''' <summary>
        ''' Service level SEPA and local instrument CORE are fixed. SeqTpSpecified is set so the
        ''' chosen sequence type is written, and categoria goes under Cd inside CtgyPurp.
        ''' </summary>
        Public Function infInformacionDelTipoDePago(ByVal tipoDeSecuencia As TipoDeSecuencia, ByVal categoria As String) As InformacionDelTipoDePago
            Return New InformacionDelTipoDePago With {.SvcLvl = New NivelDeServicio With {.Item = "SEPA"}, .LclInstrm = New InstrumentoLocal With {.Item = "CORE"},
                .SeqTpSpecified = True, .SeqTp = tipoDeSecuencia, .CtgyPurp = New CategoriaDelProposito With {.ItemElementName = ItemChoiceType6.Cd, .Item = categoria}}
        End Function

        ''' <summary>
        ''' The amount is always in EUR through infImporteOrdenado. OperacionDeAdeudoDirecto is
        ''' created empty so the caller can attach the mandate, and Deudor is not set here. Each
        ''' entry of conceptos becomes one Ustrd element.
        ''' </summary>
        Public Function infInformacionOperacionDeAdeudoDirecto(ByVal endToEndId As String, ByVal importe As Decimal, ByVal bicDeudor As String, ByVal ibanDeudor As String, ByVal proposito As String, ByVal conceptos As String()) As InformacionOperacionDeAdeudoDirecto
            Return New InformacionOperacionDeAdeudoDirecto With {.IdentificacionDelPago = New IdentificacionDelPago With {.EndToEndId = endToEndId},
                .ImporteOrdenado = infImporteOrdenado("EUR", importe), .OperacionDeAdeudoDirecto = New OperacionDeAdeudoDirecto,
                .EntidadDelDeudor = New EntidadFinanciera With {.FinInstnId = New EntidadFinancieraIdentificacion With {.BIC = bicDeudor}},
                .DbtrAcct = New CuentaBancaria With {.Id = New IdentificacionCuentaBancaria With {.Item = ibanDeudor}},
                .Proposito = New Proposito With {.ItemElementName = ItemChoiceType8.Cd, .Item = proposito},
                .RmtInf = New Concepto With {.Ustrd = conceptos}}
        End Function

        ''' <summary>
        ''' Setting DtOfSgntrSpecified makes the signature date appear; the amendment fields stay
        ''' unset and are not written.
        ''' </summary>
        Public Function infInformacionDelMandato(ByVal id As String, ByVal fechaFirma As DateTime) As InformacionDelMandato
            Return New InformacionDelMandato With {.MndtId = id, .DtOfSgntrSpecified = True, .DtOfSgntr = fechaFirma}
        End Function

        ''' <summary>
        ''' The issuer comes first in the parameters and goes to Issr, while id goes to Id; no
        ''' scheme name is set.
        ''' </summary>
        Public Function infPersonaFisicaOtraIdentificacion(ByVal emisor As String, ByVal id As String) As PersonaFisicaOtraIdentificacion
            Return New PersonaFisicaOtraIdentificacion With {.Id = id, .Issr = emisor}
        End Function

        ''' <summary>
        ''' Wraps the given PersonaFisica as the party's Id, whose runtime type makes it serialize
        ''' as PrvtId.
        ''' </summary>
        Public Function infDeudor(ByVal nombre As String, ByVal personaFisica As PersonaFisica) As ParteIniciadora
            Return New ParteIniciadora With {.Nm = nombre, .Id = New IdentificacionParteIniciadora With {.Item = personaFisica}}
        End Function

    End Module

End Namespace
