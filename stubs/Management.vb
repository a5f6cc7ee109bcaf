' Stand-in for System.Management (WMI), which Mono ships empty: answers "SELECT * FROM Class" and
' "SELECT * FROM Class WHERE Prop = 'value'" from the repository file that GV_PROFILE_WMI names.
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class SelectQuery
        Public ReadOnly QueryString As String

        Public Sub New(ByVal className As String)
            QueryString = "SELECT * FROM " & className
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Values As Dictionary(Of String, String)

        Public Sub New()
            Values = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        End Sub

        Friend Sub New(ByVal instance As Dictionary(Of String, String))
            Values = instance
        End Sub

        ''' <summary>The named value as text, or Nothing where the instance has none.</summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' Every value is a string in this stub, and a missing name gives Nothing, whereas
                ' the real ManagementBaseObject indexer returns typed values such as UInt32 or
                ' Boolean and throws ManagementException for an unknown property.
                Dim value As String = Nothing
                Values.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(ByVal queryString As String)
            Query = queryString
        End Sub

        Public Sub New(ByVal query As SelectQuery)
            Me.New(query.QueryString)
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Return Repository.ExecQuery(Query).ConvertAll(Function(values) New ManagementObject(values))
        End Function
    End Class

    ''' <summary>
    ''' The repository: a text file read again at each query, one "[Class]" header line per instance,
    ''' then its "Name=Value" lines; lines starting with "#" are comments.
    ''' </summary>
    Friend Module Repository
        Private ReadOnly Wql As New Regex("^\s*SELECT\s+\*\s+FROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*'((?:[^'\\]|\\.)*)')?\s*$", RegexOptions.IgnoreCase)

        Public Function ExecQuery(ByVal queryString As String) As List(Of Dictionary(Of String, String))
            Dim parts As Match = Wql.Match(queryString)
            ' A query outside the two accepted forms throws ArgumentException here, when Get runs;
            ' the real searcher reports an invalid query with ManagementException.
            If Not parts.Success Then Throw New ArgumentException("Invalid query: " & queryString)
            Dim found = InstancesOf(parts.Groups(1).Value)
            If parts.Groups(2).Success Then
                Dim wanted As String = Regex.Replace(parts.Groups(3).Value, "\\(.)", "$1")
                found = found.FindAll(Function(values) values.ContainsKey(parts.Groups(2).Value) AndAlso
                                          String.Equals(values(parts.Groups(2).Value), wanted, StringComparison.OrdinalIgnoreCase))
            End If
            Return found
        End Function

        Public Function InstancesOf(ByVal className As String) As List(Of Dictionary(Of String, String))
            Dim repositoryFile As String = Environment.GetEnvironmentVariable("GV_PROFILE_WMI")
            If String.IsNullOrEmpty(repositoryFile) Then Throw New InvalidOperationException("GV_PROFILE_WMI names no repository file")
            Dim found As New List(Of Dictionary(Of String, String))
            Dim current As Dictionary(Of String, String) = Nothing
            For Each line As String In IO.File.ReadAllLines(repositoryFile)
                line = line.Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    current = Nothing
                    If String.Equals(line.Substring(1, line.Length - 2), className, StringComparison.OrdinalIgnoreCase) Then
                        current = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        found.Add(current)
                    End If
                ElseIf current IsNot Nothing AndAlso line.Contains("=") AndAlso Not line.StartsWith("#") Then
                    current(line.Substring(0, line.IndexOf("="c))) = line.Substring(line.IndexOf("="c) + 1)
                End If
            Next
            Return found
        End Function
    End Module

End Namespace
