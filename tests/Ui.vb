<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: open Form1 as the program does, and answer each message box or dialog that a
''' click opens, as the user would, so that no modal window hangs a test.
''' </summary>
Module Ui
    ''' <summary>Opens Form1 on a fresh copy of the tests' domain file, or on none.</summary>
    Function Open(Optional ByVal withDomain As Boolean = True) As Form1
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        If withDomain Then IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestDomain.xml"), path)
        Environment.SetEnvironmentVariable("DOMAIN_FILE", path)
        Dim f As New Form1()
        f.Show()
        Return f
    End Function

    ''' <summary>Checks the named items of a list, as a click on each does.</summary>
    Sub Check(ByVal list As CheckedListBox, ByVal ParamArray names() As String)
        For i = 0 To list.Items.Count - 1
            list.SetItemChecked(i, names.Any(Function(n) CStr(list.Items(i)).StartsWith(n)))
        Next
    End Sub

    ''' <summary>Presses "Check Lock out Status" for a user on the named DCs; returns the messages.</summary>
    Function CheckLockout(ByVal f As Form1, ByVal user As String, ByVal ParamArray dcs() As String) As List(Of String)
        f.TabControl1.SelectedIndex = 0
        f.TextBox1.Text = user
        Check(f.CheckedListBox1, dcs)
        Return Answer(Sub() f.Button1.PerformClick())
    End Function

    ''' <summary>Runs a click, answering with the named button where the box has it, else OK.</summary>
    Function Answer(ByVal click As Action, Optional ByVal button As String = "OK") As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If Not dialog.Modal Then Continue For
                    Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then texts.Add(CStr(text.GetValue(dialog)))
                    Dim b = If(FindButton(dialog, button), FindButton(dialog, "OK"))
                    If b IsNot Nothing Then b.PerformClick()
                Next
            End Sub
        t.Start()
        Try
            click()
        Finally
            t.Stop()
        End Try
        Return texts
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return CType(c, Button)
            Dim b = FindButton(c, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function
End Module
