' Stand-in for WMI's System.Management, which is a Windows service and can't be had here. It holds
' only what the program calls, and answers its WQL queries from the XML file named by the
' environment variable WMI_REPOSITORY, read as each query runs: one element per instance, named
' after its class, with one child element per property. Class and property names match whatever
' their case, as in WMI. With no file, or no instance of a class, a query gives no instances.

''' <summary>
''' Runs "SELECT * FROM class [WHERE condition]"; DataTable.Select evaluates the condition (NOT, AND,
''' parentheses, IS NULL, LIKE with %), comparing text without regard to case.
''' </summary>
Public Class ManagementObjectSearcher

    Private ReadOnly Query As String

    Public Sub New(ByVal queryString As String)
        Query = queryString
    End Sub

    Public Function [Get]() As List(Of ManagementObject)
        Dim Instances As New List(Of ManagementObject)
        Dim Repository As String = Environment.GetEnvironmentVariable("WMI_REPOSITORY")
        If String.IsNullOrEmpty(Repository) OrElse Not IO.File.Exists(Repository) Then Return Instances

        Dim Parts As Match = Regex.Match(Query, "^\s*select\s+\*\s+from\s+(\w+)(?:\s+where\s+(.*))?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Dim Classes As New DataSet
        Classes.ReadXml(Repository)
        Dim Found As DataTable = Classes.Tables(Parts.Groups(1).Value)
        If Found Is Nothing Then Return Instances

        For Each Row As DataRow In Found.Select(Parts.Groups(2).Value)
            Instances.Add(New ManagementObject(Row))
        Next
        Return Instances
    End Function

End Class

''' <summary>
''' One instance; a property that it lacks, or that is empty, is Nothing.
''' </summary>
Public Class ManagementObject

    Private ReadOnly Instance As DataRow

    Friend Sub New(ByVal row As DataRow)
        Instance = row
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            If Not Instance.Table.Columns.Contains(propertyName) OrElse Instance.IsNull(propertyName) Then Return Nothing
            Return Instance(propertyName)
        End Get
    End Property

End Class
