''' <summary>
''' Tests the two ways the form reads event logs: the audit failure check, run on the selected
''' status lines of the lockout tab, and the free query for one computer at one second. Both write
''' their results into the events tab and switch to it. The first test sets a British culture on the
''' thread, so that the times it asserts show that the form writes them in M/d/yyyy form whatever
''' the culture.
''' </summary>
Public Class EventLogTests
    <Fact>
    Public Sub AuditFailuresAtTheLockoutOrBadPasswordTime()
        ' A machine whose culture writes dates as "05/03/2010 14:01:02".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Using f = Open()
            CheckLockout(f, "jdoe", "DCA", "DCB")
            ' No status line is selected yet, so the form refuses with a message.
            Assert.Equal({"You must select atleast one item to proceed"}, Answer(Sub() f.btnchecklogs.PerformClick()))
            ' Items are matched by prefix, so "DC:DCA" selects the whole status line for DCA.
            Check(f.CheckedListBox2, "DC:DCA", "DC:DCB")
            Assert.Empty(Answer(Sub() f.btnchecklogs.PerformClick()))
            Dim logs = f.tboxlogs.Text
            Assert.Contains("Logs created in DCA", logs)
            ' The time is written in M/d/yyyy form, although en-GB would print day first.
            Assert.Contains("Time written: 3/5/2010 2:01:02 PM" & vbCrLf & "User :SYSTEM" & vbCrLf & "Event code :4771", logs)
            Assert.Contains("jdoe failed from WS1", logs)
            ' Only audit failures at exactly the lockout or bad password time are listed, so the
            ' lockout event and the event one second later are both left out.
            Assert.DoesNotContain("jdoe locked out", logs)
            Assert.DoesNotContain("one second later", logs)
            Assert.Contains("jdoe failed on DCB", logs)
            Assert.Equal(2, f.TabControl1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub HoverTipStaysClearOfTheMouse()
        Using f = Open()
            f.TabControl1.SelectedIndex = 1
            Cursor.Position = f.btnchecklogs.PointToScreen(New Drawing.Point(10, 10))
            ' OnMouseHover is protected and tooltip_window is a private field of Mono's ToolTip,
            ' so both are reached through reflection.
            GetType(Control).GetMethod("OnMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.btnchecklogs, {EventArgs.Empty})
            Dim tip = CType(GetType(ToolTip).GetField("tooltip_window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.ToolTip1), Control)
            Assert.True(tip.Visible)
            Assert.StartsWith("This only checks for audit failures.", tip.Text)
            ' The tip must not cover the point where the mouse is.
            Assert.False(tip.Bounds.Contains(Cursor.Position))
        End Using
    End Sub

    Private Function Query(ByVal f As Form1, ByVal computer As String, ByVal time As Date) As List(Of String)
        f.TabControl1.SelectedIndex = 3
        f.txtsystemname.Text = computer
        f.DateTimePicker1.Value = time
        Return Answer(Sub() f.btnquerylogs.PerformClick())
    End Function

    <Fact>
    Public Sub EventLogQueryListsEveryEventAtThatSecond()
        Using f = Open()
            Assert.Empty(Query(f, "DCA", #3/5/2010 2:01:02 PM#))
            Assert.Equal("3/5/2010 2:01:02 PM", f.DateTimePicker1.Text)
            Assert.Contains("jdoe failed from WS1", f.tboxlogs.Text)
            ' Unlike the audit check, the query lists every event written at that second, the
            ' lockout event included.
            Assert.Contains("jdoe locked out", f.tboxlogs.Text)
            Assert.DoesNotContain("one second later", f.tboxlogs.Text)
            Assert.Equal(2, f.TabControl1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub EventLogQueryOnLocalhostAndMessages()
        Using f = Open()
            ' AddHours(10.25) gives 10:15:00 today; an event stored with an asterisk date matches
            ' by time of day alone, so the test passes on any day.
            Assert.Empty(Query(f, "Localhost", Date.Today.AddHours(10.25)))
            Assert.Contains("daily on this computer", f.tboxlogs.Text)
            Assert.Equal({"You must enter a computer name"}, Query(f, "", Date.Today))
            Assert.Equal({"Cannot query events logs from DCC. Make sure the system is on network and you have sufficient privileges"}, Query(f, "DCC", Date.Today))
        End Using
    End Sub
End Class
