''' <summary>
''' Checks the parts of Form1 outside the lockout work: the tab layout, saving and copying the event
''' text, the About box and the support links. Message boxes and dialogs are answered through
''' Answer. The link test puts a script named xdg-open first on PATH, so that opening a link only
''' records its target in a file that the test then reads.
''' </summary>
Public Class FormTests
    <Fact>
    Public Sub WindowOpensWithFiveTabs()
        Using f = Open(withDomain:=False)
            Assert.Equal(5, f.TabControl1.TabPages.Count)
            ' Without a domain file the form shows an error label instead of failing to open.
            Assert.Contains("cannot query domain controllers", f.dcloaderr.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesEvents()
        Using f = Open()
            f.TabControl1.SelectedIndex = 2
            f.tboxlogs.Text = "line one" & vbCrLf & "line two"
            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
            f.SaveFileDialog1.FileName = path
            ' The save dialog is answered with its Save button, keeping the file name set above.
            Answer(Sub() f.Button2.PerformClick(), "Save")
            Assert.Equal(f.tboxlogs.Text, IO.File.ReadAllText(path))
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsEventsOnClipboard()
        Using f = Open()
            f.TabControl1.SelectedIndex = 2
            f.tboxlogs.Text = "copied events"
            f.Button3.PerformClick()
            Assert.Equal("copied events", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub AboutOpensAndCloses()
        Using f = Open()
            ' The loop runs twice to show that the About box can be opened again after OK closes
            ' it.
            For i = 1 To 2
                f.AboutToolStripMenuItem.PerformClick()
                Dim about = Application.OpenForms.OfType(Of AboutBox1).Single()
                Assert.Equal("Lockout Fixer", about.LabelTitle.Text)
                Assert.Contains("2010", about.LabelCopyright.Text)
                about.OKButton.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of AboutBox1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SupportLinksOpenThroughTheDesktop()
        Dim bin = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim opened = IO.Path.Combine(bin, "opened")
        ' The script appends each argument that it receives to the file named opened, one line per
        ' link.
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & opened & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & IO.Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using f = Open()
            f.TabControl1.SelectedIndex = 4
            For Each link In {f.LinkLabel1, f.LinkLabel2, f.LinkLabel3}
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Next
        End Using
        ' Links open in other processes, so the test waits up to 50 × 100 ms, five seconds, for
        ' all three lines.
        For i = 1 To 50
            If IO.File.Exists(opened) AndAlso IO.File.ReadAllLines(opened).Length = 3 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The lines are sorted because the three processes may finish in any order.
        Assert.Equal({"http://blog.example", "http://homepage.example", "mailto:support@mail.example"}, IO.File.ReadAllLines(opened).OrderBy(Function(l) l))
    End Sub
End Class
