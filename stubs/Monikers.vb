''' <summary>
''' Stand-in for the COM monikers behind VB's GetObject, which Mono can't bind. Being in the global
''' namespace, it is found by the program's unqualified GetObject before Interaction.GetObject.
''' </summary>
Public Module Monikers
    Public Function GetObject(ByVal PathName As String) As Object
        If PathName.StartsWith("LDAP://", StringComparison.OrdinalIgnoreCase) Then
            Dim dn As String = Nothing
            Dim server = Domain.Bind(PathName, dn)
            If String.Equals(dn, "RootDSE", StringComparison.OrdinalIgnoreCase) Then
                Return New AdsObject(New XElement("entry", New XAttribute("configurationNamingContext", Domain.Current().@configurationNamingContext)))
            End If
            Dim entry = Domain.Entries(server).FirstOrDefault(Function(e) String.Equals(Domain.Attr(e, "distinguishedName"), dn, StringComparison.OrdinalIgnoreCase))
            If entry Is Nothing Then Throw New COMException("There is no such object on the server.", &H80072030)
            Return New AdsObject(entry, PathName.Substring(0, PathName.Length - dn.Length))
        End If
        Dim wmi = Regex.Match(PathName, "^winmgmts:(\{[^}]*\}!)?\\\\([^\\]+)\\root\\(default:StdRegProv|cimv2)$", RegexOptions.IgnoreCase)
        If Not wmi.Success Then Throw New COMException("Cannot bind to " & PathName, &H800401E4)
        Dim computer = Domain.Host(wmi.Groups(2).Value)
        If wmi.Groups(3).Value.ToLower() = "cimv2" Then Return New SWbemServices(computer)
        Return New StdRegProv(computer)
    End Function
End Module
