Public Class FormTests
    <Fact>
    Public Sub WindowOpensWithFiveTabs()
        Dim f As New Form1()
        f.Show()
        Assert.Equal(5, f.TabControl1.TabPages.Count)
        Assert.Contains("cannot query domain controllers", f.dcloaderr.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesEvents()
        Dim f As New Form1()
        f.Show()
        f.TabControl1.SelectedIndex = 2
        f.tboxlogs.Text = "line one" & vbCrLf & "line two"
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        f.SaveFileDialog1.FileName = path
        Answer(Sub() f.Button2.PerformClick(), "Save")
        Assert.Equal(f.tboxlogs.Text, IO.File.ReadAllText(path))
        f.Close()
    End Sub

    <Fact>
    Public Sub CopyPutsEventsOnClipboard()
        Dim f As New Form1()
        f.Show()
        f.TabControl1.SelectedIndex = 2
        f.tboxlogs.Text = "copied events"
        f.Button3.PerformClick()
        Assert.Equal("copied events", Clipboard.GetText())
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutOpensAndCloses()
        Dim f As New Form1()
        f.Show()
        For i = 1 To 2
            f.AboutToolStripMenuItem.PerformClick()
            Dim about = Application.OpenForms.OfType(Of AboutBox1).Single()
            Assert.Equal("Lockout Fixer", about.LabelTitle.Text)
            Assert.Contains("2010", about.LabelCopyright.Text)
            about.OKButton.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of AboutBox1))
        Next
        f.Close()
    End Sub
End Class
