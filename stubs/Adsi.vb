''' <summary>
''' Stand-in for an ADSI object bound through LDAP (IADs, IADsUser): the entry as the DC that it
''' was bound through holds it. Reading an attribute that the entry lacks raises an error.
''' </summary>
Public Class AdsObject
    Private ReadOnly entry As XElement
    Private ReadOnly prefix As String
    Private unlock As Boolean

    Friend Sub New(ByVal entry As XElement, Optional ByVal prefix As String = "LDAP://")
        Me.entry = entry
        Me.prefix = prefix
    End Sub

    Public Function [Get](ByVal name As String) As Object
        Dim value = Domain.Attr(entry, name)
        If value Is Nothing Then Throw New COMException("The directory property cannot be found in the cache.", &H8000500D)
        Return value
    End Function

    Public ReadOnly Property Parent As String
        Get
            Dim dn As String = [Get]("distinguishedName")
            Return prefix & dn.Substring(dn.IndexOf(","c) + 1)
        End Get
    End Property

    Public ReadOnly Property CN As String
        Get
            Return Split([Get]("distinguishedName"), ",")(0).Substring(3)
        End Get
    End Property

    Public ReadOnly Property lockoutTime As LargeInteger
        Get
            Return New LargeInteger(CLng([Get]("lockoutTime")))
        End Get
    End Property

    Public ReadOnly Property badPasswordTime As LargeInteger
        Get
            Return New LargeInteger(CLng([Get]("badPasswordTime")))
        End Get
    End Property

    Public ReadOnly Property badPwdCount As Integer
        Get
            Return CInt([Get]("badPwdCount"))
        End Get
    End Property

    ''' <summary>Setting False marks the lockout to be cleared; SetInfo writes it to the DC.</summary>
    Public Property IsAccountLocked As Boolean
        Get
            Return CLng(If(Domain.Attr(entry, "lockoutTime"), "0")) <> 0
        End Get
        Set(ByVal value As Boolean)
            unlock = Not value
        End Set
    End Property

    Public Sub SetInfo()
        If unlock Then entry.SetAttributeValue("lockoutTime", 0)
    End Sub
End Class

''' <summary>
''' Stand-in for IADsLargeInteger: a 64-bit Integer8 value as two signed 32-bit halves.
''' </summary>
Public Class LargeInteger
    Public ReadOnly Property HighPart As Integer
    Public ReadOnly Property LowPart As Integer

    Friend Sub New(ByVal value As Long)
        HighPart = CInt(value >> 32)
        Dim low = value And &HFFFFFFFFL
        LowPart = CInt(If(low > Integer.MaxValue, low - &H100000000L, low))
    End Sub
End Class
