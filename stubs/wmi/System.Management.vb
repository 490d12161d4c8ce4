' Stand-in for WMI (System.Management), which mono does not have: only the members that
' clsValidacao calls. It answers Win32_LogicalDisk from this machine: drive C: stands for the root
' file system, and its VolumeSerialNumber is the first 8 hex digits of /etc/machine-id. Any other
' class or drive gives no rows.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ObjectQuery
        Public ReadOnly QueryString As String

        Public Sub New(ByVal sQuery As String)
            QueryString = sQuery
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Propriedades As Dictionary(Of String, Object)

        Friend Sub New(ByVal oPropriedades As Dictionary(Of String, Object))
            Propriedades = oPropriedades
        End Sub

        Default Public ReadOnly Property Item(ByVal sNome As String) As Object
            Get
                Return Propriedades(sNome)
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Consulta As ObjectQuery

        Public Sub New(ByVal oConsulta As ObjectQuery)
            Consulta = oConsulta
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim oLinhas As New List(Of ManagementObject)
            Dim m As Match = Regex.Match(Consulta.QueryString, "FROM\s+(\w+)(\s+WHERE\s+Name\s*=\s*'([^']*)')?", RegexOptions.IgnoreCase)

            If m.Success AndAlso m.Groups(1).Value.Equals("Win32_LogicalDisk", StringComparison.OrdinalIgnoreCase) _
                AndAlso (Not m.Groups(2).Success OrElse m.Groups(3).Value.Equals("C:", StringComparison.OrdinalIgnoreCase)) _
                AndAlso File.Exists("/etc/machine-id") Then
                Dim oDisco As New Dictionary(Of String, Object)
                oDisco("Name") = "C:"
                oDisco("VolumeSerialNumber") = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpper()
                oLinhas.Add(New ManagementObject(oDisco))
            End If

            Return oLinhas
        End Function
    End Class

End Namespace
