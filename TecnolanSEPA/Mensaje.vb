Namespace Tec_pain_008_001_02

    ' Clases del mensaje ISO 20022 pain.008.001.02 (iniciación de adeudos directos por el
    ' cliente). Cada propiedad sale con el nombre del elemento ISO y en el orden del esquema;
    ' las propiedades marcadas <XmlIgnore> son otro nombre del mismo valor.

    Public Class Document
        ''' <summary>
        ''' XmlSerializer names the root element after this class, Document. The namespace passed to
        ''' the serializer places it and every child in the pain.008.001.02 namespace.
        ''' </summary>
        <XmlElement("CstmrDrctDbtInitn")> Public Property RaizDelMensaje As RaizDelMensaje
    End Class

    Public Class Cabecera
        <XmlElement("MsgId")> Public Property IdentificacionDelMensaje As String
        <XmlElement("CreDtTm")> Public Property FechaHoraDeCreacion As DateTime
        ''' <summary>
        ''' NbOfTxs is a string written exactly as assigned; nothing here counts the transactions or
        ''' checks that it matches them.
        ''' </summary>
        <XmlElement("NbOfTxs")> Public Property NumeroDeOperaciones As String
        ''' <summary>
        ''' CtrlSum is a value type, so it is written only while CtrlSumSpecified is True. Assigning
        ''' 205.88 alone leaves it out, as the tests check.
        ''' </summary>
        Public Property CtrlSum As Decimal
        <XmlIgnore> Public Property CtrlSumSpecified As Boolean
        <XmlElement("InitgPty")> Public Property ParteIniciadora As ParteIniciadora
    End Class

    ''' <summary>
    ''' One party shape serves InitgPty, Cdtr, Dbtr, UltmtCdtr and CdtrSchmeId. The element name
    ''' comes from the referencing property, and members left Nothing are not written.
    ''' </summary>
    Public Class ParteIniciadora
        Public Property Nm As String
        <XmlElement("PstlAdr")> Public Property DireccionPostal As DireccionPostal
        Public Property Id As IdentificacionParteIniciadora
    End Class

    Public Class DireccionPostal
        Public Property Ctry As String
        ''' <summary>
        ''' With XmlElement on an array, each line becomes a separate AdrLine element directly under
        ''' PstlAdr, with no wrapper element.
        ''' </summary>
        <XmlElement("AdrLine")> Public Property AdrLine As String()
    End Class

    Public Class IdentificacionParteIniciadora
        ''' <summary>
        ''' The element name follows the runtime type of Item: a PersonaJuridica is written as OrgId
        ''' and a PersonaFisica as PrvtId. The serializer is told of no other types here.
        ''' </summary>
        <XmlElement("OrgId", GetType(PersonaJuridica)), XmlElement("PrvtId", GetType(PersonaFisica))>
        Public Property Item As Object
    End Class

    Public Class PersonaJuridica
        Public Property BICOrBEI As String
        <XmlElement("Othr")> Public Property Othr As PersonaJuridicaOtraIdentificacion()
    End Class

    Public Class PersonaJuridicaOtraIdentificacion
        Public Property Id As String
        Public Property SchmeNm As PersonaJuridicaOtraIdentificacionNombreDelEsquema
        Public Property Issr As String
    End Class

    Public Class PersonaJuridicaOtraIdentificacionNombreDelEsquema
        ''' <summary>
        ''' Cd and Prtry map onto the same string. XmlChoiceIdentifier reads ItemElementName to pick
        ''' which element name is written, so Item and ItemElementName must be set together.
        ''' </summary>
        <XmlElement("Cd"), XmlElement("Prtry"), XmlChoiceIdentifier("ItemElementName")>
        Public Property Item As String
        ''' <summary>
        ''' Its default is Cd, the first enum member, so leaving it unset writes the value under Cd.
        ''' </summary>
        <XmlIgnore> Public Property ItemElementName As ItemChoiceType
    End Class

    Public Class PersonaFisica
        Public Property DtAndPlcOfBirth As FechaLugarDeNacimiento
        <XmlElement("Othr")> Public Property Othr As PersonaFisicaOtraIdentificacion()
    End Class

    Public Class FechaLugarDeNacimiento
        ''' <summary>
        ''' DataType date writes only the yyyy-MM-dd part, for example 2013-12-31, and discards the
        ''' time of day.
        ''' </summary>
        <XmlElement(DataType:="date")> Public Property BirthDt As DateTime
        Public Property PrvcOfBirth As String
        Public Property CityOfBirth As String
        Public Property CtryOfBirth As String
    End Class

    Public Class PersonaFisicaOtraIdentificacion
        Public Property Id As String
        Public Property SchmeNm As PersonaFisicaOtraIdentificacionNombreDelEsquema
        Public Property Issr As String
    End Class

    Public Class PersonaFisicaOtraIdentificacionNombreDelEsquema
        <XmlElement("Cd"), XmlElement("Prtry"), XmlChoiceIdentifier("ItemElementName")>
        Public Property Item As String
        <XmlIgnore> Public Property ItemElementName As ItemChoiceType1
    End Class

    Public Class InformacionDelPago
        Public Property PmtInfId As String
        <XmlIgnore> Public Property IdentificacionDeLaInformacionDelPago As String
            Get
                Return PmtInfId
            End Get
            Set(value As String)
                PmtInfId = value
            End Set
        End Property
        ''' <summary>
        ''' PmtMtd has no Specified companion, so it is always written. Its only member, DD, is also
        ''' the default, which is why DD appears even when nobody assigns it.
        ''' </summary>
        Public Property PmtMtd As PaymentMethod2Code
        ''' <summary>
        ''' Written only when BtchBookgSpecified is True; a False value with the flag set still
        ''' appears as false.
        ''' </summary>
        Public Property BtchBookg As Boolean
        <XmlIgnore> Public Property BtchBookgSpecified As Boolean
        ''' <summary>
        ''' Payment-level NbOfTxs and CtrlSum are omitted while Nothing or unspecified,
        ''' independently of the group header values.
        ''' </summary>
        Public Property NbOfTxs As String
        Public Property CtrlSum As Decimal
        <XmlIgnore> Public Property CtrlSumSpecified As Boolean
        <XmlElement("PmtTpInf")> Public Property InformacionDelTipoDePago As InformacionDelTipoDePago
        <XmlElement(DataType:="date")> Public Property ReqdColltnDt As DateTime
        <XmlIgnore> Public Property FechaDeCobro As DateTime
            Get
                Return ReqdColltnDt
            End Get
            Set(value As DateTime)
                ReqdColltnDt = value
            End Set
        End Property
        <XmlElement("Cdtr")> Public Property Acreedor As ParteIniciadora
        <XmlElement("CdtrAcct")> Public Property CuentaDelAcreedor As CuentaBancaria
        <XmlElement("CdtrAgt")> Public Property EntidadDelAcreedor As EntidadFinanciera
        Public Property UltmtCdtr As ParteIniciadora
        ''' <summary>
        ''' Backing field so the setter below can also raise ChrgBrSpecified. To drop the element
        ''' after an assignment, ChrgBrSpecified must be set back to False afterwards.
        ''' </summary>
        Private _ChrgBr As ChargeBearerType1Code
        ' Quien asigna ChrgBr en el bloque de pago no indica ChrgBrSpecified: asignarlo lo incluye.
        Public Property ChrgBr As ChargeBearerType1Code
            Get
                Return _ChrgBr
            End Get
            Set(value As ChargeBearerType1Code)
                _ChrgBr = value
                ChrgBrSpecified = True
            End Set
        End Property
        <XmlIgnore> Public Property ChrgBrSpecified As Boolean
        ''' <summary>
        ''' Declared after ChrgBr, so the creditor scheme identification follows the charge bearer
        ''' and precedes the transactions in the output.
        ''' </summary>
        Public Property CdtrSchmeId As ParteIniciadora
        <XmlIgnore> Public Property IdentificacionDelAcreedor As ParteIniciadora
            Get
                Return CdtrSchmeId
            End Get
            Set(value As ParteIniciadora)
                CdtrSchmeId = value
            End Set
        End Property
        ''' <summary>
        ''' Each array entry becomes one DrctDbtTxInf sibling after the other payment elements; an
        ''' empty or Nothing array writes no transaction.
        ''' </summary>
        <XmlElement("DrctDbtTxInf")> Public Property DrctDbtTxInf As InformacionOperacionDeAdeudoDirecto()
        <XmlIgnore> Public Property InformacionOperacionDeAdeudoDirecto As InformacionOperacionDeAdeudoDirecto()
            Get
                Return DrctDbtTxInf
            End Get
            Set(value As InformacionOperacionDeAdeudoDirecto())
                DrctDbtTxInf = value
            End Set
        End Property
    End Class

    Public Class InformacionDelTipoDePago
        Public Property SvcLvl As NivelDeServicio
        <XmlIgnore> Public Property NivelDeServicio As NivelDeServicio
            Get
                Return SvcLvl
            End Get
            Set(value As NivelDeServicio)
                SvcLvl = value
            End Set
        End Property
        Public Property LclInstrm As InstrumentoLocal
        <XmlIgnore> Public Property InstrumentoLocal As InstrumentoLocal
            Get
                Return LclInstrm
            End Get
            Set(value As InstrumentoLocal)
                LclInstrm = value
            End Set
        End Property
        ''' <summary>
        ''' SeqTp is written only while SeqTpSpecified is True; otherwise even a chosen RCUR or FNAL
        ''' is dropped.
        ''' </summary>
        Public Property SeqTp As TipoDeSecuencia
        <XmlIgnore> Public Property SeqTpSpecified As Boolean
        Public Property CtgyPurp As CategoriaDelProposito
        <XmlIgnore> Public Property CategoriaDelProposito As CategoriaDelProposito
            Get
                Return CtgyPurp
            End Get
            Set(value As CategoriaDelProposito)
                CtgyPurp = value
            End Set
        End Property
    End Class

    Public Class NivelDeServicio
        ''' <summary>
        ''' The service level is always a code, written under Cd.
        ''' </summary>
        <XmlElement("Cd")> Public Property Item As String
    End Class

    Public Class InstrumentoLocal
        <XmlElement("Cd")> Public Property Item As String
    End Class

    Public Class CategoriaDelProposito
        <XmlElement("Cd"), XmlElement("Prtry"), XmlChoiceIdentifier("ItemElementName")>
        Public Property Item As String
        <XmlIgnore> Public Property ItemElementName As ItemChoiceType6
    End Class

    Public Class CuentaBancaria
        Public Property Id As IdentificacionCuentaBancaria
        ''' <summary>
        ''' Ccy is written only when not Nothing; the abbreviated functions never set it.
        ''' </summary>
        Public Property Ccy As String
    End Class

    Public Class IdentificacionCuentaBancaria
        ''' <summary>
        ''' The account identification is written under IBAN; the string is not validated.
        ''' </summary>
        <XmlElement("IBAN")> Public Property Item As String
    End Class

    Public Class EntidadFinanciera
        Public Property FinInstnId As EntidadFinancieraIdentificacion
        <XmlIgnore> Public Property EntidadFinancieraIdentificacion As EntidadFinancieraIdentificacion
            Get
                Return FinInstnId
            End Get
            Set(value As EntidadFinancieraIdentificacion)
                FinInstnId = value
            End Set
        End Property
    End Class

    Public Class EntidadFinancieraIdentificacion
        Public Property BIC As String
        Public Property Othr As EntidadFinancieraIdentificacionOtra
    End Class

    Public Class EntidadFinancieraIdentificacionOtra
        Public Property Id As String
    End Class

    Public Class InformacionOperacionDeAdeudoDirecto
        <XmlElement("PmtId")> Public Property IdentificacionDelPago As IdentificacionDelPago
        <XmlElement("InstdAmt")> Public Property ImporteOrdenado As ImporteOrdenado
        ''' <summary>
        ''' Unlike the payment level, this ChrgBr is a plain property: assigning it has no visible
        ''' effect until ChrgBrSpecified is set by hand.
        ''' </summary>
        Public Property ChrgBr As ChargeBearerType1Code
        <XmlIgnore> Public Property ChrgBrSpecified As Boolean
        ''' <summary>
        ''' Elements come out in declaration order, which the tests check: PmtId, InstdAmt, ChrgBr,
        ''' DrctDbtTx, UltmtCdtr, DbtrAgt, Dbtr, DbtrAcct and onwards, each only when present.
        ''' </summary>
        <XmlElement("DrctDbtTx")> Public Property OperacionDeAdeudoDirecto As OperacionDeAdeudoDirecto
        Public Property UltmtCdtr As ParteIniciadora
        <XmlElement("DbtrAgt")> Public Property EntidadDelDeudor As EntidadFinanciera
        <XmlElement("Dbtr")> Public Property Deudor As ParteIniciadora
        Public Property DbtrAcct As CuentaBancaria
        <XmlIgnore> Public Property CuentaDelDeudor As CuentaBancaria
            Get
                Return DbtrAcct
            End Get
            Set(value As CuentaBancaria)
                DbtrAcct = value
            End Set
        End Property
        Public Property UltmtDbtr As ParteIniciadora
        <XmlElement("Purp")> Public Property Proposito As Proposito
        ''' <summary>
        ''' Regulatory reports are written as repeated RgltryRptg elements, one per array entry.
        ''' </summary>
        <XmlElement("RgltryRptg")> Public Property RgltryRptg As RegulatoryReporting3()
        Public Property RmtInf As Concepto
        <XmlIgnore> Public Property Concepto As Concepto
            Get
                Return RmtInf
            End Get
            Set(value As Concepto)
                RmtInf = value
            End Set
        End Property
    End Class

    Public Class IdentificacionDelPago
        Public Property InstrId As String
        Public Property EndToEndId As String
    End Class

    Public Class ImporteOrdenado
        ''' <summary>
        ''' Ccy becomes an attribute of the amount element and Value its text. For example, EUR and
        ''' 205.88D give an element with attribute EUR containing 205.88.
        ''' </summary>
        <XmlAttribute> Public Property Ccy As String
        <XmlText> Public Property Value As Decimal
    End Class

    Public Class OperacionDeAdeudoDirecto
        Public Property MndtRltdInf As InformacionDelMandato
        <XmlIgnore> Public Property InformacionDelMandato As InformacionDelMandato
            Get
                Return MndtRltdInf
            End Get
            Set(value As InformacionDelMandato)
                MndtRltdInf = value
            End Set
        End Property
        ''' <summary>
        ''' A transaction-level creditor scheme identification is written here only when set; the
        ''' abbreviated functions put the creditor scheme at payment level instead.
        ''' </summary>
        Public Property CdtrSchmeId As ParteIniciadora
    End Class

    Public Class InformacionDelMandato
        Public Property MndtId As String
        ''' <summary>
        ''' The signature date is written as a date and only while DtOfSgntrSpecified is True.
        ''' Clearing the flag hides the date without clearing the value.
        ''' </summary>
        <XmlElement(DataType:="date")> Public Property DtOfSgntr As DateTime
        <XmlIgnore> Public Property DtOfSgntrSpecified As Boolean
        ''' <summary>
        ''' AmdmntInd likewise needs AmdmntIndSpecified to appear, and then appears even when False.
        ''' </summary>
        Public Property AmdmntInd As Boolean
        <XmlIgnore> Public Property AmdmntIndSpecified As Boolean
        Public Property AmdmntInfDtls As IdentificacionDelMandato
        Public Property ElctrncSgntr As String
    End Class

    Public Class IdentificacionDelMandato
        Public Property OrgnlMndtId As String
        Public Property OrgnlCdtrSchmeId As ParteIniciadora
        Public Property OrgnlDbtrAgt As EntidadFinanciera
    End Class

    Public Class Proposito
        <XmlElement("Cd"), XmlElement("Prtry"), XmlChoiceIdentifier("ItemElementName")>
        Public Property Item As String
        <XmlIgnore> Public Property ItemElementName As ItemChoiceType8
    End Class

    Public Class RegulatoryReporting3
        Public Property DbtCdtRptgInd As RegulatoryReportingType1Code
        <XmlIgnore> Public Property DbtCdtRptgIndSpecified As Boolean
        <XmlElement("Dtls")> Public Property Dtls As StructuredRegulatoryReporting3()
    End Class

    Public Class StructuredRegulatoryReporting3
        Public Property Cd As String
        Public Property Amt As ImporteOrdenado
        <XmlElement("Inf")> Public Property Inf As String()
    End Class

    Public Class Concepto
        ''' <summary>
        ''' Each unstructured line becomes its own Ustrd element; structured entries follow as Strd
        ''' elements.
        ''' </summary>
        <XmlElement("Ustrd")> Public Property Ustrd As String()
        <XmlElement("Strd")> Public Property Strd As StructuredRemittanceInformation7()
    End Class

    Public Class StructuredRemittanceInformation7
        Public Property CdtrRefInf As CreditorReferenceInformation2
    End Class

    Public Class CreditorReferenceInformation2
        Public Property Tp As CreditorReferenceType2
        Public Property Ref As String
    End Class

    Public Class CreditorReferenceType2
        Public Property CdOrPrtry As CreditorReferenceType1Choice
        Public Property Issr As String
    End Class

    Public Class CreditorReferenceType1Choice
    End Class

    ''' <summary>
    ''' Enum member names are the element names written for a choice: Cd is used as is, and XmlEnum
    ''' maps Propietario to Prtry. Each choice class has its own enum with the same pair.
    ''' </summary>
    Public Enum ItemChoiceType
        Cd
        <XmlEnum("Prtry")> Propietario
    End Enum

    Public Enum ItemChoiceType1
        Cd
        <XmlEnum("Prtry")> Propietario
    End Enum

    Public Enum ItemChoiceType6
        Cd
        <XmlEnum("Prtry")> Propietario
    End Enum

    Public Enum ItemChoiceType8
        Cd
        <XmlEnum("Prtry")> Propietario
    End Enum

    Public Enum PaymentMethod2Code
        DD
    End Enum

    ''' <summary>
    ''' Sequence types are written by member name; FRST is the default value.
    ''' </summary>
    Public Enum TipoDeSecuencia
        FRST
        RCUR
        FNAL
        OOFF
    End Enum

    ''' <summary>
    ''' Charge bearer codes are written by member name, for example SLEV.
    ''' </summary>
    Public Enum ChargeBearerType1Code
        DEBT
        CRED
        SHAR
        SLEV
    End Enum

    Public Enum RegulatoryReportingType1Code
        CRED
        DEBT
        BOTH
    End Enum

    Public Enum CodigoCategoriaDelProposito
        UTIL
    End Enum

    Public Enum CodigoDelProposito
        UTIL
    End Enum

End Namespace
