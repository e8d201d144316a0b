''' <summary>
''' Stand-in for the domain and the computers that the program reaches: it reads the domain file
''' named by the DOMAIN_FILE environment variable, or domain.xml beside the program, once a run.
''' Entries directly under the root are the configuration partition that every DC holds; each
''' host element is one computer that answers, with its own copy of the accounts and its event
''' log. A computer with no host element doesn't answer.
''' </summary>
Friend Module Domain
    Private loadedPath As String
    Private root As XElement

    Friend Function Current() As XElement
        Dim path = Environment.GetEnvironmentVariable("DOMAIN_FILE")
        If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "domain.xml")
        If path <> loadedPath Then
            root = XElement.Load(path)
            loadedPath = path
        End If
        Return root
    End Function

    ''' <summary>The host element of a computer, or the first one (the DC bound by default) for "".</summary>
    Friend Function Host(ByVal name As String) As XElement
        Dim found = Current().Elements("host").FirstOrDefault(Function(h) name = "" OrElse String.Equals(h.@name, name, StringComparison.OrdinalIgnoreCase))
        If found Is Nothing Then Throw New COMException("The RPC server is unavailable: " & name, &H800706BA)
        Return found
    End Function

    ''' <summary>The value of an XML attribute, named without regard to case, or Nothing.</summary>
    Friend Function Attr(ByVal element As XElement, ByVal name As String) As String
        Return element.Attributes().Where(Function(a) String.Equals(a.Name.LocalName, name, StringComparison.OrdinalIgnoreCase)).Select(Function(a) a.Value).FirstOrDefault()
    End Function

    ''' <summary>Splits "LDAP://[server/]dn" into the host that answers and the dn.</summary>
    Friend Function Bind(ByVal path As String, ByRef dn As String) As XElement
        Dim rest = path.Substring("LDAP://".Length)
        Dim slash = rest.IndexOf("/"c)
        dn = rest.Substring(slash + 1)
        Return Host(If(slash < 0, "", rest.Substring(0, slash)))
    End Function

    ''' <summary>The entries that a host holds: its own accounts, then the configuration partition.</summary>
    Friend Function Entries(ByVal server As XElement) As IEnumerable(Of XElement)
        Return server.Elements("entry").Concat(Current().Elements("entry"))
    End Function
End Module
