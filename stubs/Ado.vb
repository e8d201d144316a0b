''' <summary>
''' Stand-ins for ADO on the ADsDSOObject provider: the program makes them with
''' CreateObject("ADODB.Connection") and CreateObject("ADODB.Command"), and Execute runs the ADSI
''' SQL that it sends as a subtree search on the DC bound by default.
''' </summary>
Namespace ADODB
    Public Class Connection
        Public Property Provider As String

        ''' <summary>
        ''' In this stub Open ignores the connection string and Provider and opens nothing, unlike
        ''' ADO, which opens a connection through the named provider and raises an error when it
        ''' cannot.
        ''' </summary>
        Public Sub Open(ByVal ConnectionString As String)
        End Sub
    End Class

    Public Class Command
        Private ReadOnly settings As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Property ActiveConnection As Object
        Public Property CommandText As String

        Public Property Properties(ByVal name As String) As Object
            Get
                Return settings(name)
            End Get
            Set(ByVal value As Object)
                settings(name) = value
            End Set
        End Property

        ''' <summary>Runs "SELECT attributes FROM 'LDAP://base' WHERE a='v' [AND b='v']".</summary>
        Public Function Execute() As Recordset
            Dim sql = Regex.Match(CommandText, "^\s*SELECT\s+.+?\s+FROM\s+'(LDAP://[^']*)'\s+WHERE\s+(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not sql.Success Then Throw New COMException("One or more errors occurred during processing of command.", &H80040E14)
            Dim base As String = Nothing
            Dim server = Domain.Bind(sql.Groups(1).Value, base)
            Dim conditions = Regex.Matches(sql.Groups(2).Value, "(\w+)\s*=\s*'((?:[^']|'')*)'").Cast(Of Match)()
            Return New Recordset(Domain.Entries(server).Where(
                Function(e)
                    Dim dn = Domain.Attr(e, "distinguishedName")
                    Return (String.Equals(dn, base, StringComparison.OrdinalIgnoreCase) OrElse dn.EndsWith("," & base, StringComparison.OrdinalIgnoreCase)) AndAlso
                        conditions.All(Function(c) String.Equals(Domain.Attr(e, c.Groups(1).Value), c.Groups(2).Value.Replace("''", "'"), StringComparison.OrdinalIgnoreCase))
                End Function).ToList())
        End Function
    End Class

    Public Class Recordset
        Private ReadOnly rows As List(Of XElement)
        Private position As Integer

        Friend Sub New(ByVal rows As List(Of XElement))
            Me.rows = rows
        End Sub

        Public Sub MoveFirst()
            If rows.Count = 0 Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.", &H800A0BCD)
            position = 0
        End Sub

        Public Sub MoveNext()
            ' This stub only advances the position past the last row, unlike ADO, which raises an
            ' error when MoveNext is called while EOF is already True.
            position += 1
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return position >= rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields(ByVal name As String) As Field
            Get
                Dim row = rows(position)
                If String.Equals(name, "ADsPath", StringComparison.OrdinalIgnoreCase) Then Return New Field("LDAP://" & Domain.Attr(row, "distinguishedName"))
                Return New Field(Domain.Attr(row, name))
            End Get
        End Property
    End Class

    Public Class Field
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class
End Namespace
