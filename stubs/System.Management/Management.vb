' Sustituto de System.Management (WMI), que Mono no implementa: solo los miembros que llama
' frmLicencia.getCPU_ID. La clase Win32_Processor tiene una instancia, cuyo ProcessorId son los
' 16 primeros dígitos hexadecimales de /etc/machine-id en mayúsculas; las demás, ninguna.

Namespace System.Management

    Public Class ManagementClass
        Private ReadOnly nombreDeClase As String

        Public Sub New(ByVal path As String)
            nombreDeClase = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim instancias As New ManagementObjectCollection()
            If nombreDeClase = "Win32_Processor" Then
                Dim procesador As New ManagementObject()
                procesador.Properties.Add("ProcessorId", New PropertyData(File.ReadAllText("/etc/machine-id").Trim().Substring(0, 16).ToUpperInvariant()))
                instancias.Add(procesador)
            End If
            Return instancias
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Public ReadOnly Property Properties As New PropertyDataCollection()
    End Class

    Public Class PropertyDataCollection
        Inherits Dictionary(Of String, PropertyData)
    End Class

    Public Class PropertyData
        Public ReadOnly Property Value As Object

        Public Sub New(ByVal valor As Object)
            Value = valor
        End Sub
    End Class

End Namespace
