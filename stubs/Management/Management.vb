' STAND-IN for System.Management (WMI), which Mono does not implement (ManagementObjectSearcher.Get
' throws NotImplementedException). It keeps only the members mdlEncrypt.BiosPC calls and answers
' only the query it sends, Win32_BIOS: one object whose ReleaseDate is the machine's firmware date
' in WMI's DATETIME form (yyyymmddHHMMSS.ffffff+zzz), read from /sys/class/dmi/id/bios_date
' (MM/DD/YYYY). Where the machine gives no date it is WMI's form of an unknown date, every field
' replaced by asterisks.
Imports System.IO

Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly consulta As String

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            consulta = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If consulta.IndexOf("Win32_BIOS", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New NotSupportedException("Only Win32_BIOS is answered here: " & consulta)
            End If
            Dim bios As New ManagementObject
            bios.Propiedades("ReleaseDate") = FechaBios()
            Return New ManagementObjectCollection(New List(Of ManagementObject) From {bios})
        End Function

        Private Shared Function FechaBios() As String
            Const RUTA As String = "/sys/class/dmi/id/bios_date"
            Dim fecha As Date
            If File.Exists(RUTA) AndAlso Date.TryParseExact(File.ReadAllText(RUTA).Trim(), "MM/dd/yyyy",
                    Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, fecha) Then
                Return fecha.ToString("yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture) & ".000000+000"
            End If
            Return "**************.******+***"
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly objetos As List(Of ManagementObject)

        Friend Sub New(ByVal lista As List(Of ManagementObject))
            objetos = lista
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return objetos.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Propiedades As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Propiedades(propertyName)
            End Get
        End Property
    End Class

End Namespace
