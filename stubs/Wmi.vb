''' <summary>
''' Stand-ins for WMI on a computer of the domain file: the registry provider StdRegProv in
''' root\default, and root\cimv2 with the Win32_NTLogEvent entries of its event log.
''' </summary>
Public Class StdRegProv
    Private ReadOnly computer As XElement

    Friend Sub New(ByVal computer As XElement)
        Me.computer = computer
    End Sub

    ''' <summary>Reads a value of the host element, such as ActiveTimeBias; 1 where it has none.</summary>
    Public Function GetDWORDValue(ByVal hDefKey As Object, ByVal sSubKeyName As String, ByVal sValueName As String, ByRef uValue As Object) As Integer
        Dim value = Domain.Attr(computer, sValueName)
        If value Is Nothing Then Return 1
        uValue = CInt(value)
        Return 0
    End Function
End Class

Public Class SWbemServices
    Private ReadOnly computer As XElement

    Friend Sub New(ByVal computer As XElement)
        Me.computer = computer
    End Sub

    ''' <summary>
    ''' Runs "select * from win32_ntlogevent where p = 'v' [and q = 'v']": TimeWritten is compared
    ''' as a point in time, other properties without regard to case.
    ''' </summary>
    Public Function ExecQuery(ByVal strQuery As String) As List(Of Win32_NTLogEvent)
        Dim wql = Regex.Match(strQuery, "^\s*select\s+\*\s+from\s+win32_ntlogevent\s+where\s+(.+)$", RegexOptions.IgnoreCase)
        If Not wql.Success Then Throw New COMException("Invalid query", &H80041017)
        Dim conditions = Regex.Matches(wql.Groups(1).Value, "(\w+)\s*=\s*'([^']*)'").Cast(Of Match)()
        Return computer.Elements("event").Where(
            Function(e) conditions.All(
                Function(c)
                    Dim value = Domain.Attr(e, c.Groups(1).Value)
                    If String.Equals(c.Groups(1).Value, "TimeWritten", StringComparison.OrdinalIgnoreCase) Then
                        Dim wanted = PointInTime(c.Groups(2).Value)
                        ' A date of asterisks ("not significant" in a DMTF datetime) is an event
                        ' written every day at that time.
                        If value.StartsWith("********") Then Return PointInTime("20000101" & value.Substring(8)).TimeOfDay = wanted.TimeOfDay
                        Return PointInTime(value) = wanted
                    End If
                    Return String.Equals(value, c.Groups(2).Value, StringComparison.OrdinalIgnoreCase)
                End Function)).Select(Function(e) New Win32_NTLogEvent(e)).ToList()
    End Function

    ''' <summary>
    ''' A WMI datetime "yyyymmddHHMMSS.mmmmmm+UUU" as UTC; UUU is minutes after UTC, always three
    ''' digits. Any other form makes the query invalid.
    ''' </summary>
    Private Shared Function PointInTime(ByVal value As String) As Date
        If Not Regex.IsMatch(value, "^\d{14}\.\d{6}[+-]\d{3}$") Then Throw New COMException("Invalid query", &H80041017)
        Dim local = Date.ParseExact(value.Substring(0, 21), "yyyyMMddHHmmss.ffffff", Globalization.CultureInfo.InvariantCulture)
        Return local.AddMinutes(-CInt(value.Substring(21)))
    End Function
End Class

Public Class Win32_NTLogEvent
    Private ReadOnly entry As XElement

    Friend Sub New(ByVal entry As XElement)
        Me.entry = entry
    End Sub

    Public ReadOnly Property User As String
        Get
            Return entry.@User
        End Get
    End Property

    Public ReadOnly Property EventCode As String
        Get
            Return entry.@EventCode
        End Get
    End Property

    Public ReadOnly Property Logfile As String
        Get
            Return entry.@Logfile
        End Get
    End Property

    Public ReadOnly Property SourceName As String
        Get
            Return entry.@SourceName
        End Get
    End Property

    Public ReadOnly Property Type As String
        Get
            Return entry.@Type
        End Get
    End Property

    Public ReadOnly Property Message As String
        Get
            Return entry.@Message
        End Get
    End Property
End Class
