''' <summary>
''' Drives the lockout tab of Form1 through its buttons and checks the DC list, the status line per
''' DC and the text of every message box that an action raises. Each test opens the form on a fresh
''' copy of the test domain file, so an unlock in one test never shows in another. CheckLockout and
''' the local Unlock helper enter the user, check the named DCs, press the button and collect the
''' boxes answered on the way. The expected lines fix the exact wording, spacing and time format
''' that the form writes.
''' </summary>
Public Class DirectoryTests
    ''' <summary>
    ''' Expected status line for jdoe on DCA, whose times appear in the DC's local time, as the test
    ''' name says; it is matched character for character.
    ''' </summary>
    Private Const LockedOnA = "DC:DCA; Lockout Time - 3/5/2010 2:01:02 PM; Bad pwd time - 3/5/2010 2:01:02 PM; Bad pwd count - 3"
    Private Const BadPasswordOnB = "DC:DCB; Lockout Time - NA; Bad pwd time - 3/5/2010 11:05:41 AM; Bad pwd count - 1"

    <Fact>
    Public Sub DcListFillsOnStart()
        Using f = Open()
            ' Three DCs appear in this order as soon as the form is shown, without any button
            ' press.
            Assert.Equal({"DCA", "DCB", "DCC"}, f.CheckedListBox1.Items.Cast(Of String))
            Assert.True(f.c1selall.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ReloadReadsTheListWithoutDoubles()
        Using f = Open()
            ' Pressing reload on a list that is already filled must still give three items, not
            ' six.
            f.btnreloaddc.PerformClick()
            Assert.Equal({"DCA", "DCB", "DCC"}, f.CheckedListBox1.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllAndDeselectAllOnBothLists()
        Using f = Open()
            f.c1selall.PerformClick()
            Assert.Equal(3, f.CheckedListBox1.CheckedItems.Count)
            f.c1deselall.PerformClick()
            Assert.Equal(0, f.CheckedListBox1.CheckedItems.Count)
            ' The second list has no items until a lockout check fills it with one line per
            ' checked DC, here two.
            CheckLockout(f, "jdoe", "DCA", "DCB")
            f.c2selall.PerformClick()
            Assert.Equal(2, f.CheckedListBox2.CheckedItems.Count)
            f.c2deselall.PerformClick()
            Assert.Equal(0, f.CheckedListBox2.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LockoutCheckGivesALineADcInItsLocalTime()
        Using f = Open()
            ' An empty result means the check raised no message box at all.
            Assert.Empty(CheckLockout(f, "jdoe", "DCA", "DCB"))
            Assert.Equal({LockedOnA, BadPasswordOnB}, f.CheckedListBox2.Items.Cast(Of String))
            Assert.StartsWith("This account is locked.", f.lblIsLocked.Text)
            ' A successful check also switches the form to the second tab.
            Assert.Equal(1, f.TabControl1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub LockoutCheckMessages()
        Using f = Open()
            ' With the user name empty, only the user name message appears, even though a DC is
            ' checked.
            Assert.Equal({"You must enter an user name"}, CheckLockout(f, "", "DCA"))
            Assert.Equal({"You must check atleast one from the list of domain controllers"}, CheckLockout(f, "jdoe"))
            ' Single fails if the program shows more than one box; the box joins the ADO error
            ' text with the program's own hint.
            Dim unknown = CheckLockout(f, "nobody", "DCA").Single()
            Assert.StartsWith("Either BOF or EOF is True", unknown)
            Assert.Contains("user name cannot be found", unknown)
            ' A failed lookup leaves no status lines behind.
            Assert.Empty(f.CheckedListBox2.Items)
            ' A failure on DCC still keeps DCA's line, so one failing DC doesn't stop the others.
            Assert.Equal({"Cannot query time zone information from DCC. Make sure you are connected to network and have sufficient privilleges to this computer"}, CheckLockout(f, "jdoe", "DCA", "DCC"))
            Assert.Equal({LockedOnA}, f.CheckedListBox2.Items.Cast(Of String))
            ' The apostrophe must reach the query doubled, or the lookup finds no account; the
            ' doubled space before the second NA is part of the form's output.
            CheckLockout(f, "o'neil", "DCA")
            Assert.Equal({"DC:DCA; Lockout Time - NA; Bad pwd time -  NA; Bad pwd count - 0"}, f.CheckedListBox2.Items.Cast(Of String))
            Assert.StartsWith("This account is not locked", f.lblIsLocked.Text)
        End Using
        ' With no domain file the DC list stays empty, and the check refuses to run.
        Using f = Open(withDomain:=False)
            Assert.Equal({"You cannot use this feature when Domain controllers are not loaded"}, CheckLockout(f, "jdoe"))
        End Using
    End Sub

    Private Function Unlock(ByVal f As Form1, ByVal user As String, ByVal answer As String, ByVal ParamArray dcs() As String) As List(Of String)
        f.TabControl1.SelectedIndex = 0
        f.TextBox1.Text = user
        Check(f.CheckedListBox1, dcs)
        Dim texts = Ui.Answer(Sub() f.btnunlock.PerformClick(), answer)
        ' A non-empty user first brings up the Yes/No question, whose text is dropped so that only
        ' the results are returned; an empty user is refused before any question.
        Return texts.Skip(If(user = "", 0, 1)).ToList()
    End Function

    <Fact>
    Public Sub UnlockClearsTheLockoutOnEachDc()
        Using f = Open()
            ' Each checked DC gets its own message, which says whether that DC had the account
            ' locked.
            Assert.Equal({"Account has been unlocked in DCA", "Account is not locked in DCB"}, Unlock(f, "jdoe", "Yes", "DCA", "DCB"))
            CheckLockout(f, "jdoe", "DCA")
            ' Unlocking clears only the lockout time: the bad password time and count stay as they
            ' were.
            Assert.Equal({"DC:DCA; Lockout Time - NA; Bad pwd time - 3/5/2010 2:01:02 PM; Bad pwd count - 3"}, f.CheckedListBox2.Items.Cast(Of String))
            Assert.StartsWith("This account is not locked", f.lblIsLocked.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnlockMessages()
        Using f = Open()
            Assert.Equal({"You must enter an user name"}, Unlock(f, "", "Yes", "DCA"))
            Assert.Equal({"You must check atleast one domain controller."}, Unlock(f, "jdoe", "Yes"))
            Assert.Equal({"User name not found in DCA. Please enter a valid user name"}, Unlock(f, "nobody", "Yes", "DCA"))
            Assert.Equal({"Cannot perform the requested operation in DCC. Make sure you have sufficient privileges,DC is online and the user account is valid"}, Unlock(f, "jdoe", "Yes", "DCC"))
            ' Answering No leaves DCA locked, as the next check shows.
            Assert.Empty(Unlock(f, "jdoe", "No", "DCA"))
            CheckLockout(f, "jdoe", "DCA")
            Assert.Equal({LockedOnA}, f.CheckedListBox2.Items.Cast(Of String))
        End Using
    End Sub
End Class
