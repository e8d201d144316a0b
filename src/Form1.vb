''' <summary>
''' Main window of the tool. The checked DCs in CheckedListBox1 feed the lockout check and the
''' unlock, the per-DC result lines in CheckedListBox2 feed the audit-failure search, and tboxlogs
''' collects all event output for copy and save.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Set to 1 by the lockout check when any checked DC reports a lockout time. It is reset to 0
    ''' at the start of each check and only read to choose the status message.
    ''' </summary>
    Private intaccountlocked As Integer = 0
    ''' <summary>
    ''' ADSI search scope value for the base object and every level below it.
    ''' </summary>
    Private Const ADS_SCOPE_SUBTREE = 2
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Dates are turned into text and split back as "M/d/yyyy h:mm:ss AM|PM", whatever the
        ' machine's culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        loaddcs()
    End Sub
    ''' <summary>
    ''' Fills CheckedListBox1 with the CN of every server that has an nTDSDSA object in the
    ''' configuration partition. Items are added without clearing, so a reload must clear the list
    ''' first.
    ''' </summary>
    Private Sub loaddcs() ' the procedure to find all domain controllers
        Dim errordc As Exception
        Dim objRoot
        Dim cn
        Dim DcList
        Dim objConnection
        Dim objCommand
        Dim strtext As String = "List of domain controllers" & vbCrLf & "*********************" & vbCrLf
        Try
            objRoot = GetObject("LDAP://RootDSE")
            Dim config_name = objRoot.Get("configurationNamingContext")
            objConnection = CreateObject("ADODB.Connection")
            objCommand = CreateObject("ADODB.Command")
            objConnection.Provider = "ADsDSOObject"
            objConnection.Open("Active Directory Provider")
            objCommand.ActiveConnection = objConnection
            objCommand.Properties("Page Size") = 1000
            objCommand.Properties("Searchscope") = ADS_SCOPE_SUBTREE
            objCommand.CommandText = _
                "SELECT ADsPath FROM 'LDAP://" & config_name & _
                "' WHERE objectClass='nTDSDSA'"
            DcList = objCommand.Execute()
            DcList.MoveFirst()
            While Not DcList.EOF
                ' Each nTDSDSA object sits under its server object, so the parent's CN is the DC
                ' name shown in the list and later used as a host name.
                cn = GetObject(GetObject(DcList.Fields("ADsPath").value).Parent)
                CheckedListBox1.Items.Add(cn.CN)
                DcList.MoveNext()
            End While
            ' The list and its buttons start hidden in the designer and are shown only after a
            ' successful query. Button1_Click uses CheckedListBox1.Visible to tell whether DCs
            ' were loaded.
            CheckedListBox1.Show()
            lblinfo.Show()
            c1selall.Show()
            c1deselall.Show()
        Catch errordc
            dcloaderr.Text = "The program cannot query domain controllers.. " & vbCrLf & _
            "Make sure you are connected to a domain and have sufficient privileges"
            dcloaderr.Show()
        End Try

    End Sub
    ''' <summary>
    ''' Queries each checked DC for the account's lockoutTime, badPasswordTime and badPwdCount, and
    ''' adds one summary line per DC that answered. The line format "DC:name; Lockout Time - x; Bad
    ''' pwd time - y; Bad pwd count - n" is parsed by btnchecklogs_Click by splitting on "; " and "
    ''' - ", so both must change together.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Check lock out status 


        Dim adsiuser As String = TextBox1.Text
        Dim adserver As String
        Dim lockouttime
        Dim badpasswordtime
        Dim objRoot
        Dim adconfignamecontext As String
        Dim objOU
        Dim objConnection
        Dim objCommand
        Dim objRecordSet
        Dim stringsplit As Array
        Dim badpwdcount As String
        Dim lockouttimecomputed As String
        Dim badpwdtimecomputed As String
        Dim currentselecteditem As String
        Dim progressstep As Integer
        Dim colcheckeditems As Integer
        Dim timezonebias As String
        Dim colevtstring As String
        Dim erroraccess As Exception

        Dim distinguishedname As String = Nothing

        ' Clear any old stuff before checking
        CheckedListBox2.Items.Clear()
        lblIsLocked.Text = ""
        CheckedListBox2.Hide()
        colcheckeditems = CheckedListBox1.CheckedItems.Count
        c2selall.Hide()
        c2deselall.Hide()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Both a user name and at least one checked DC are required. The Else branch reports which
        ' one is missing.
        If TextBox1.Text <> "" And CheckedListBox1.CheckedItems.Count <> 0 Then
            ' Reset flag for checking if account is locked in any DC
            intaccountlocked = 0
            ProgressBar1.Show()
            progressstep = 1
            For Each currentselecteditem In CheckedListBox1.CheckedItems
                adserver = currentselecteditem
                timezonebias = Nothing
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                lblstatus.Text = "Trying to connect to " & adserver
                lblstatus.Show()
                ' Lets the status label repaint before the blocking WMI and LDAP calls below.
                System.Windows.Forms.Application.DoEvents()
                Try
                    ' The DC's own time zone bias is read first, because the AD times are UTC and
                    ' are shown in that DC's local time.
                    objOU = GetObject _
                    ("winmgmts:{impersonationLevel=impersonate}!\\" & _
                       adserver & "\root\default:StdRegProv")
                    Dim classKey As String = "System\CurrentControlSet\Control\TimeZoneInformation"
                    Dim classValueName As String = "ActiveTimeBias"

                    ' &H80000002 is HKEY_LOCAL_MACHINE. ActiveTimeBias is the number of minutes to
                    ' add to the DC's local time to reach UTC, e.g. -120 for UTC+2.
                    objOU.GetDWORDValue(&H80000002, classKey, _
                                              classValueName, timezonebias)
                    ' The bar's Maximum is 200 and each DC advances it twice (time zone, then
                    ' lockout data), so 2*n steps of 200/(2*n) fill it. With 4 DCs each step is
                    ' 25.
                    ProgressBar1.Value = (ProgressBar1.Maximum / (colcheckeditems * 2)) * progressstep
                    progressstep = progressstep + 1

                Catch erroraccess
                    MsgBox("Cannot query time zone information from " & adserver & ". Make sure you are connected to network and have sufficient privilleges to this computer")
                    ProgressBar1.Value = (ProgressBar1.Maximum / (colcheckeditems * 2)) * progressstep
                    progressstep = progressstep + 1
                    ' A DC without a bias is skipped, and the bar is advanced first so the later
                    ' steps still line up.
                    Continue For

                End Try

                lblstatus.Text = "Checking lock out status in " & adserver
                System.Windows.Forms.Application.DoEvents()

                ' The user search goes through the default server. Only the bind further down is
                ' made against the selected DC.
                objRoot = GetObject("LDAP://RootDSE")
                adconfignamecontext = objRoot.Get("configurationNamingContext")

                ' The configuration context looks like "CN=Configuration,DC=ad,DC=test". All
                ' that follows element 0 gives "DC=ad,DC=test", the forest root, as the search base.
                stringsplit = Split(adconfignamecontext, ",") 'split the string of each dc name

                'compile the DC name from every part after the first

                adconfignamecontext = Mid(adconfignamecontext, Len(stringsplit(0)) + 2)


                'Create a connection object to active directory and also create a command object based 
                ' on it to query ad for the username entered by the user.
                objConnection = CreateObject("ADODB.Connection")
                objCommand = CreateObject("ADODB.Command")
                objConnection.Provider = "ADsDSOObject"
                objConnection.Open("Active Directory Provider")
                objCommand.ActiveConnection = objConnection
                objCommand.Properties("Page Size") = 1000
                objCommand.Properties("Searchscope") = ADS_SCOPE_SUBTREE

                ' Single quotes in the user name are doubled so they cannot end the quoted literal
                ' in the ADSI SQL text.
                objCommand.CommandText = _
                     "SELECT distinguishedName FROM 'LDAP://" & adconfignamecontext & _
                     "' WHERE objectCategory='user' AND sAMAccountName='" & _
                      Replace(adsiuser, "'", "''") & "'"
                Try
                    objRecordSet = objCommand.Execute()
                    ' On an empty result MoveFirst raises the ADO BOF/EOF error, which the Catch
                    ' below reports as a lookup problem.
                    objRecordSet.MoveFirst()


                    ' sAMAccountName is unique in a domain, so this normally runs once. If several
                    ' rows came back, the last one wins.
                    Do While Not objRecordSet.EOF

                        distinguishedname = objRecordSet.Fields("distinguishedName").Value
                        objRecordSet.MoveNext()
                    Loop


                    ' Binding through adserver reads the values held by that DC. badPwdCount and
                    ' badPasswordTime are not replicated between DCs, so each DC has to be asked
                    ' separately.
                    objOU = GetObject("LDAP://" & adserver & "/" & distinguishedname)
                    lockouttime = objOU.lockouttime ' get lockout time
                    badpasswordtime = objOU.badpasswordtime
                    badpwdcount = objOU.badpwdcount ' get bad pwd count
                    ' compute badpwddate from the integer8 format to date format
                    badpwdtimecomputed = Integer8Date(badpasswordtime, timezonebias)
                    lockouttimecomputed = Integer8Date(lockouttime, timezonebias) ' compute lockoutdate from the integer8 format
                    colevtstring = "DC:" & adserver

                    'Combute what to be returned if the account is locked or not locked in the Dc
                    ' If it is locked if will have date infor instead of 1/1/1601. If not it
                    ' will alwyas be 1/1/1601 . Note that all times are given in GMT in AD


                    If lockouttimecomputed = "1/1/1601" Then
                        colevtstring = colevtstring & "; Lockout Time - NA"



                    Else
                        colevtstring = colevtstring & "; Lockout Time - " & lockouttimecomputed


                        ' Set flag for unlocking the account, since it is locked in atleast one
                        ' domain controller
                        intaccountlocked = 1
                    End If
                    ' Same as before. Get the info if it is a date or 1/1/1601.. If 1/1/1601
                    ' then post the message else.. provide a bad password time - date to the user
                    ' later the use can check the time and date for that bad password+lockout time
                    ' to find an suspicious user account/server pinging the server to cause the lockout
                    If badpwdtimecomputed = "1/1/1601" Then
                        ' The double space leaves " NA" after a split on " - ". btnchecklogs_Click
                        ' tests for that exact value.
                        colevtstring = colevtstring & "; Bad pwd time -  NA"

                    Else
                        colevtstring = colevtstring & "; Bad pwd time - " & badpwdtimecomputed
                    End If
                    colevtstring = colevtstring & "; Bad pwd count - " & badpwdcount
                    ' Items start unchecked, so the user picks which DCs to search in the event
                    ' log step.
                    CheckedListBox2.Items.Add(colevtstring, CheckState.Unchecked)
                    ProgressBar1.Value = (ProgressBar1.Maximum / (colcheckeditems * 2)) * progressstep
                    progressstep = progressstep + 1
                Catch erradsi1 As Exception

                    MessageBox.Show(erradsi1.Message & vbCrLf & "This problem can occur if user name cannot be found," & _
                        "no lockout policy is in effect for the user or if you don't have sufficient privilleges in " & adserver)
                    ProgressBar1.Value = (ProgressBar1.Maximum / (colcheckeditems * 2)) * progressstep
                    progressstep = progressstep + 1
                    Continue For
                End Try
            Next

            lblstatus.Hide()

            ' Nothing is shown on the lockout tab when every DC failed.
            If CheckedListBox2.Items.Count <> 0 Then
                ' Create an variable to display the info if account is locked or not
                ' in enough domain controllers
                CheckedListBox2.Show()
                If intaccountlocked = 0 Then
                    lblIsLocked.Text = "This account is not locked.. However you can check the logs "
                    lblIsLocked.Text += "that occured at the time of  the last bad password"

                    lblIsLocked.ForeColor = Color.Green

                Else
                    lblIsLocked.Text = "This account is locked." & vbCrLf & "Once you have finished checking the event logs,"
                    lblIsLocked.Text += "You can unlock the account from the previous tab"

                    lblIsLocked.ForeColor = Color.Red

                End If
                ' Switches to the "Lockout status" tab.
                TabControl1.SelectedIndex = 1
                ' Show the option for querying the event logs in all servers, if atleast
                ' when one server the account is not logged on.
                lblIsLocked.Show()
                c2selall.Show()
                c2deselall.Show()
            End If

            Cursor.Current = System.Windows.Forms.Cursors.Default
        Else
            If TextBox1.Text = "" Then
                MessageBox.Show("You must enter an user name", "Enter user name")
            Else
                If CheckedListBox1.Visible = False Then
                    MessageBox.Show("You cannot use this feature when Domain controllers are not loaded")
                Else
                    MessageBox.Show("You must check atleast one from the list of domain controllers")
                End If
            End If
        End If
        ' Runs on every path, including the validation messages, so the bar is always reset and
        ' hidden.
        ProgressBar1.Value = 0
        ProgressBar1.Hide()

    End Sub
    ''' <summary>
    ''' Converts an AD Integer8 value (100-ns ticks since 1/1/1601 UTC, given as HighPart and
    ''' LowPart) to a Date shifted by lngBias minutes. A zero value returns exactly #1/1/1601#, with
    ''' no bias applied.
    ''' </summary>
    Public Function Integer8Date(ByVal objDate, ByVal lngBias) 'get lockout date info from Msdn
        Dim lngAdjust
        Dim lngDate As Double
        Dim dtBase As Date
        Dim dtDate As Date
        Dim lngHigh, lngLow
        lngAdjust = lngBias
        lngHigh = objDate.HighPart
        lngLow = objDate.LowPart
        ' LowPart is a signed 32-bit value. When its top bit is set it reads as value - 2^32, and
        ' adding 1 to the high part puts the missing 2^32 back.
        If lngLow < 0 Then
            lngHigh = lngHigh + 1
        End If
        ' Keeping the bias off a zero value makes "never set" come back as midnight 1/1/1601,
        ' which callers compare against.
        If (lngHigh = 0) And (lngLow = 0) Then
            lngAdjust = 0
        End If
        ' 600,000,000 ticks make one minute, and subtracting the bias turns UTC minutes into local
        ' minutes. Example: 864,000,000,000 ticks is 1440 minutes; with bias -120 that is 1560
        ' minutes, 1.0833 days, i.e. 1/2/1601 2:00 AM.
        lngDate = (((lngHigh * (2 ^ 32)) + lngLow) _
       / 600000000 - lngAdjust) / 1440
        dtBase = #1/1/1601#
        dtDate = dtBase.AddDays(lngDate)
        Integer8Date = dtDate
        If Err.Number <> 0 Then
            On Error GoTo 0
            Integer8Date = #1/1/1601#
        End If
        On Error GoTo 0
    End Function
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnchecklogsMouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchecklogs.MouseHover
        Dim my_tooltip As String = "This only checks for audit failures. " & vbCrLf & "If you want to check for all the event logs that occurred," & vbCrLf & " use 'Event log query' instead"

        ' Shown below the button: a tip under the mouse would raise MouseLeave and hide itself.
        ToolTip1.Show(my_tooltip, btnchecklogs, 0, btnchecklogs.Height)


    End Sub
    Private Sub btnchecklogsMouseleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchecklogs.MouseLeave
        ToolTip1.Hide(btnchecklogs)

    End Sub

    ''' <summary>
    ''' For each checked result line, takes a time from it, turns that time into a WMI datetime with
    ''' the DC's UTC offset, and lists the audit-failure events written at exactly that second.
    ''' Lines must be in the format built by Button1_Click.
    ''' </summary>
    Private Sub btnchecklogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchecklogs.Click
        ' Event logs check section..
        ' This checks for audit failers from security event logs only to find bad passwords
        ' It will check for bad password and lockout time created in all checked servers

        Dim splittedlogtime As Array
        Dim splittedDcname As Array
        Dim progressstep As Integer = 1
        Dim logtobeviewed As String = ""
        Dim ampm As String = ""
        Dim adserver As String
        Dim splittedServerName As Array
        Dim timezoneerror As String
        Dim splittime As Array
        Dim utcoffset
        Dim splitdatetime As Array
        Dim datestring As String
        Dim seconds As String
        Dim minutes As String
        Dim hour As String
        Dim day As String
        Dim month As String
        Dim year As String
        Dim clocktime As String
        Dim objwmiService As Object
        Dim timezonebias As String
        Dim colcheckeditems As Integer
        Dim item1 As Object
        Dim resultline As String
        Dim timestamp As String
        Dim objcimv2Service As Object
        Dim eventlogerror As String

        Dim logCollection As Object
        tboxlogs.Text = "List of logs created at the time of lockout\badpassword" & vbNewLine

        ' Check for blank 
        colcheckeditems = CheckedListBox2.CheckedItems.Count

        If CheckedListBox2.CheckedItems.Count <> 0 Then

            ProgressBar2.Show()
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            For Each adserver In CheckedListBox2.CheckedItems


                resultline = adserver
                timezonebias = Nothing

                ' Search for the Domain Controller name
                splittedServerName = Split(resultline, "; ", -1, CompareMethod.Binary)

                splittedDcname = Split(splittedServerName(0), ":", -1, CompareMethod.Binary)

                adserver = splittedDcname(1)
                tboxlogs.Text += ("Logs created in " & adserver & vbCrLf & "____________________" & vbCrLf)
                ' A locked account is searched at its lockout time. Otherwise the bad password
                ' time in element 2 is used.
                If splittedServerName(1) <> "Lockout Time - NA" Then
                    splittedlogtime = Split(splittedServerName(1), " - ", -1, CompareMethod.Binary)
                    logtobeviewed = splittedlogtime(1)

                Else
                    If splittedServerName(1) = "Lockout Time - NA" Then
                        splittedlogtime = Split(splittedServerName(2), " - ", -1, CompareMethod.Binary)
                        logtobeviewed = splittedlogtime(1)
                    Else
                        tboxlogs.Text += "No time has been input to query the event logs.. "
                        tboxlogs.Text += "This may occur if both lockout time and bad pwd time is none"
                    End If
                End If

                lblevtquerystatus.Text = "trying to connect to " & adserver
                lblevtquerystatus.Show()
                System.Windows.Forms.Application.DoEvents()
                ' " NA" is what the " - " split leaves for "Bad pwd time -  NA". In that case no
                ' WMI query is made for this DC.
                If logtobeviewed <> " NA" And logtobeviewed <> "" Then
                    Try
                        objwmiService = GetObject _
              ("winmgmts:{impersonationLevel=impersonate}!\\" & _
               adserver & "\root\default:StdRegProv")
                        Dim classKey As String = "System\CurrentControlSet\Control\TimeZoneInformation"
                        Dim classValueName As String = "ActiveTimeBias"

                        ' Same bias as in Button1_Click: minutes to add to local time to get UTC.
                        objwmiService.GetDWORDValue(&H80000002, classKey, _
                                                  classValueName, timezonebias)

                        ProgressBar2.Value = (ProgressBar2.Maximum / (colcheckeditems * 2)) * progressstep
                        ' increment the progressbar for the time zone bias for each server
                        progressstep = progressstep + 1

                    Catch
                        timezoneerror = "Cannot query time zone information from " & adserver
                        timezoneerror += ". Make sure that the computer is in network and you have enough privileges"
                        MessageBox.Show(timezoneerror)
                        Continue For
                    End Try

                    ' WMI datetimes carry the offset from UTC in minutes, which is the negated
                    ' bias. A bias of -120 gives "+120" and a bias of 300 gives "-300". The plus
                    ' sign is added by hand because the format always needs a sign.


                    ' Multiply the timezone bias value with -1.. Reason in detail in Technet article
                    ' It is padded to three digits, e.g. "000" or "-060", as the WMI offset is fixed width.
                    utcoffset = Format(timezonebias * -1, "000;-000")
                    'Check if it contains a negative sign, if not append a plus sign
                    If Mid(utcoffset, 1, 1) <> "-" Then
                        utcoffset = "+" & utcoffset
                    End If
                    ' Split the string obtained above into date time and timezone
                    ' to provide an easy access to manipulate it

                    splitdatetime = Split(logtobeviewed, " ", -1, CompareMethod.Binary)

                    ' The time text is expected as "M/d/yyyy h:mm:ss AM|PM", e.g. "3/5/2010
                    ' 2:07:09 PM". Element 0 is the date, 1 the clock time, and 2 the AM/PM mark.
                    datestring = splitdatetime(0)
                    clocktime = splitdatetime(1)
                    ampm = splitdatetime(2)
                    splitdatetime = Split(datestring, "/", -1, CompareMethod.Binary)

                    year = splitdatetime(2)
                    month = splitdatetime(0)
                    day = splitdatetime(1)
                    ' Change the month and date to double digits if they are not already
                    ' Month Jan - March
                    If Len(month) = 1 Then
                        month = "0" & month
                    End If

                    If Len(day) = 1 Then
                        day = "0" & day
                    End If
                    '  Split the time first into hours min and seconds
                    '  And add the time zone bias 
                    splittime = Split(clocktime, ":", -1, CompareMethod.Binary)
                    hour = splittime(0)
                    minutes = splittime(1)
                    seconds = splittime(2)

                    ' convert to 24 hours convention if it is PM
                    If ampm = "PM" And hour <> 12 Then

                        ' Hours 1 to 11 PM gain 12, 12 PM stays 12 and 12 AM becomes "00", giving
                        ' 0 to 23.
                        hour = CDbl(hour) + 12

                    ElseIf ampm = "AM" And hour = 12 Then

                        hour = "00"

                    End If

                    ' Convert the time to WMI datetime format
                    ' YYYY MM DD UTC
                    ' If anything is less than two digits, place an additional zero to 
                    ' make it two digits
                    If Len(hour) = 1 Then
                        hour = "0" & hour
                    End If
                    If Len(minutes) = 1 Then
                        minutes = "0" & minutes
                    End If
                    If Len(seconds) = 1 Then
                        seconds = "0" & seconds
                    End If

                    ' Builds the WMI datetime yyyymmddHHMMSS.mmmmmm followed by the signed offset.
                    ' The example above with bias -120 becomes "20100305140709.000000+120". The
                    ' padding above is needed because the fields are fixed width.
                    timestamp = year & month & day & hour & minutes & seconds & ".000000" & utcoffset

                    lblevtquerystatus.Text = "Querying event logs in " & adserver


                    System.Windows.Forms.Application.DoEvents()
                    Try
                        objcimv2Service = GetObject _
                       ("winmgmts:\\" & adserver & _
                            "\root\cimv2")
                        ' Get the audit failure logs written at that time as a collection
                        logCollection = objcimv2Service.execquery("select * from win32_ntlogevent where timewritten ='" & timestamp & "' and type = 'audit failure'")
                        For Each item1 In logCollection

                            tboxlogs.Text += ("Time written: " & logtobeviewed & vbCrLf)
                            tboxlogs.Text += ("User :" & item1.user & vbCrLf)
                            tboxlogs.Text += ("Event code :" & item1.eventcode & vbCrLf)
                            tboxlogs.Text += ("Log :" & item1.logfile & vbCrLf)
                            tboxlogs.Text += ("Source :" & item1.sourcename & vbCrLf)
                            tboxlogs.Text += ("Type :" & item1.type & vbCrLf)
                            tboxlogs.Text += (item1.message & vbCrLf & "****************************" & vbCrLf)
                        Next
                    Catch
                        eventlogerror = "Cannot query eventlogs from" & adserver
                        eventlogerror += ". Make sure that the computer is in network and you have enough privileges"
                        MessageBox.Show(eventlogerror)
                        ' A DC whose event log cannot be read is skipped without advancing the
                        ' bar.
                        Continue For

                    End Try

                    ProgressBar2.Value = (ProgressBar2.Maximum / (colcheckeditems * 2)) * progressstep
                    ' Increment the progress bar for additional query in the security log
                    progressstep = progressstep + 1
                End If

            Next

            ' Switches to the "Events occured" tab even when nothing was found.
            TabControl1.SelectedIndex = 2
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Else
            MessageBox.Show("You must select atleast one item to proceed")
        End If
        ProgressBar2.Value = 0
        ProgressBar2.Hide()
        lblevtquerystatus.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog1.Filter = "txt files|*.txt"
        SaveFileDialog1.Title = "Save logs as text file"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True


        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim mystream As IO.Stream
            ' OpenFile creates the chosen file, or overwrites it if it already exists.
            mystream = SaveFileDialog1.OpenFile()


            Using writetofile As New IO.StreamWriter(mystream)

                ' Code to write the stream goes here.
                writetofile.Write(tboxlogs.Text)
                writetofile.Close()
            End Using
            If Not (mystream Is Nothing) Then
                mystream.Close()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Clipboard.SetText(tboxlogs.Text) ' Copy the contents of text box to the clipboard buffer

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub dcloaderr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcloaderr.Click

    End Sub

    Private Sub btnreloaddc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreloaddc.Click
        ' Clear the item check box so the the reload process will not reconfirm the index value of checkeditems
        CheckedListBox1.Items.Clear()
        dcloaderr.Hide()
        loaddcs()
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub

    Private Sub lblinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblinfo.Click

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Unlocks the account on each checked DC after a Yes/No confirmation. Each DC has its own Try
    ''' blocks, so a failure on one still lets the rest run.
    ''' </summary>
    Private Sub btnunlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunlock.Click
        Dim resultwarningtext As String
        Dim objRoot
        Dim configstring As Array
        Dim objOU
        Dim distinguishedname As String = Nothing
        Dim adconfignamecontext
        Dim currentselecteditem As String
        Dim objConnection
        Dim objCommand
        Dim objRecordSet
        Dim adserver As String

        Dim adsiuser As String
        If TextBox1.Text <> "" Then
            resultwarningtext = "It is recommended to check the account lock out status and the event log occured "
            resultwarningtext += "before you unlock the account." & vbCrLf & "If you unlock now then it will clear the "
            resultwarningtext += "lockout time from AD. Do you wish to continue?"
            If MessageBox.Show(resultwarningtext, "Warning!", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                adsiuser = TextBox1.Text

                If CheckedListBox1.CheckedItems.Count <> 0 Then
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    For Each currentselecteditem In CheckedListBox1.CheckedItems
                        adserver = currentselecteditem
                        Try

                            objRoot = GetObject("LDAP://RootDSE")
                            adconfignamecontext = objRoot.Get("configurationNamingContext")

                            configstring = Split(adconfignamecontext, ",") 'split the string of each dc name
                            'compile the DC name from every part after the first
                            adconfignamecontext = Mid(adconfignamecontext, Len(configstring(0)) + 2)

                            objConnection = CreateObject("ADODB.Connection")
                            objCommand = CreateObject("ADODB.Command")
                            objConnection.Provider = "ADsDSOObject"
                            objConnection.Open("Active Directory Provider")
                            objCommand.ActiveConnection = objConnection
                            objCommand.Properties("Page Size") = 1000
                            objCommand.Properties("Searchscope") = ADS_SCOPE_SUBTREE

                            ' Quotes are doubled as in Button1_Click.
                            objCommand.CommandText = _
                                 "SELECT distinguishedName FROM 'LDAP://" & adconfignamecontext & _
                                 "' WHERE objectCategory='user' " & _
                                  "AND sAMAccountName='" & Replace(adsiuser, "'", "''") & "'"
                        Catch errorquery As Exception
                            MessageBox.Show("Cannot query Active directory in" & adserver & ". Make sure you have sufficient privileges")

                            Continue For
                        End Try
                        Try
                            objRecordSet = objCommand.Execute()
                            objRecordSet.MoveFirst()


                            Do While Not objRecordSet.EOF

                                distinguishedname = objRecordSet.Fields("distinguishedName").Value
                                objRecordSet.MoveNext()
                            Loop
                            ' Binding through adserver makes SetInfo write the change to that DC.
                            objOU = GetObject("LDAP://" & adserver & "/" & distinguishedname)
                            ' The late-bound IsAccountLocked comes back as a VB Boolean, where
                            ' True is -1. Setting it to 0 clears the lockout and SetInfo commits
                            ' it.
                            If objOU.IsAccountLocked = -1 Then
                                objOU.IsAccountLocked = 0
                                objOU.SetInfo()
                                MessageBox.Show("Account has been unlocked in " & adserver)
                            Else
                                MessageBox.Show("Account is not locked in " & adserver)
                            End If
                        Catch errordist As Exception
                            ' This is the ADO message raised by MoveFirst on an empty recordset,
                            ' so it means no account has that sAMAccountName. The match is on the
                            ' exact text of the message.
                            If errordist.Message = "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record." Then
                                MessageBox.Show("User name not found in " & adserver & ". Please enter a valid user name")
                            Else
                                MessageBox.Show("Cannot perform the requested operation in " & adserver & ". Make sure you have sufficient privileges,DC is online and the user account is valid")
                            End If

                        End Try
                    Next
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                Else
                    MessageBox.Show("You must check atleast one domain controller.")
                End If
            End If
        Else
            MessageBox.Show("You must enter an user name")
        End If


    End Sub


    ''' <summary>
    ''' Lists the events written at the chosen second on the named computer, using that computer's
    ''' own UTC offset. The WMI query filters only on timewritten.
    ''' </summary>
    Private Sub btnquerylogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnquerylogs.Click
        'Event log query
        'Queries event logs from security only

        Dim systemname As String = txtsystemname.Text
        Dim objwmiService
        Dim objcimv2Service
        Dim pickeddate As String
        Dim seconds As String
        Dim minutes As String
        Dim hour As String
        Dim day As String
        Dim month As String
        Dim year As String
        Dim clocktime As String
        Dim splittime As Array
        Dim splitdate As Array
        Dim utcoffset
        Dim timestamp As String
        Dim ampm As String
        Dim splitdatetime As Array
        Dim datestring As String
        Dim timezonebias As String
        Dim Item1 As Object


        If systemname <> "" Then

            ' "." is the WMI name for the local computer. Only the exact spelling "Localhost" is
            ' mapped.
            If systemname = "Localhost" Then
                systemname = "."

            End If
            Try
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                tboxlogs.Text = "List of event logs created" & vbCrLf & "*************************" & vbNewLine
                objwmiService = GetObject _
                           ("winmgmts:{impersonationLevel=impersonate}!\\" & _
                           systemname & "\root\default:StdRegProv")
                Dim classKey As String = "System\CurrentControlSet\Control\TimeZoneInformation"
                Dim classValueName As String = "ActiveTimeBias"

                objwmiService.GetDWORDValue(&H80000002, classKey, _
                                              classValueName, timezonebias)
                ' Timezone



                ' Multiply the timezone bias value with -1.. Reason in detail in Technet article
                ' It is padded to three digits, e.g. "000" or "-060", as the WMI offset is fixed width.
                utcoffset = Format(timezonebias * -1, "000;-000")
                'Check if it contains a negative sign, if not append a plus sign
                If Mid(utcoffset, 1, 1) <> "-" Then
                    utcoffset = "+" & utcoffset
                End If

                ' Assigning the picker's Value to a String uses the current culture's date format,
                ' and the splits below expect "M/d/yyyy h:mm:ss AM|PM". The picker shows the date
                ' and the time.
                pickeddate = DateTimePicker1.Value
                splitdatetime = Split(pickeddate, " ", -1, CompareMethod.Binary)
                datestring = splitdatetime(0)
                clocktime = splitdatetime(1)
                ampm = splitdatetime(2)
                splitdate = Split(datestring, "/", -1, CompareMethod.Binary)

                year = splitdate(2)
                month = splitdate(0)
                day = splitdate(1)
                If Len(month) = 1 Then
                    month = "0" & month
                End If

                If Len(day) = 1 Then
                    day = "0" & day
                End If
                ' Split the time first into hours min and seconds
                ' And add the time zone bias 
                splittime = Split(clocktime, ":", -1, CompareMethod.Binary)
                hour = splittime(0)
                minutes = splittime(1)
                seconds = splittime(2)

                ' convert to 24 hours convention if it is PM
                If ampm = "PM" And hour <> 12 Then

                    hour = CDbl(hour) + 12

                ElseIf ampm = "AM" And hour = 12 Then

                    hour = "00"

                End If


                ' Convert the time to WMI datetime format
                ' YYYY MM DD UTC
                ' If anything is less than two digits, place an additional zero to 
                ' make it two digits
                If Len(hour) = 1 Then
                    hour = "0" & hour
                End If
                If Len(minutes) = 1 Then
                    minutes = "0" & minutes
                End If
                If Len(seconds) = 1 Then
                    seconds = "0" & seconds
                End If

                timestamp = year & month & day & hour & minutes & seconds & ".000000" & utcoffset


                objcimv2Service = GetObject _
                       ("winmgmts:\\" & systemname & _
                            "\root\cimv2")
                ' Get the logs written at that time as a collection

                Dim logCollection As Object

                ' Same exact-second match as in btnchecklogs_Click.
                logCollection = objcimv2Service.execquery("select * from win32_ntlogevent where timewritten ='" & timestamp & "'")


                For Each Item1 In logCollection

                    tboxlogs.Text += ("Time written: " & pickeddate & vbCrLf)
                    tboxlogs.Text += ("User :" & Item1.user & vbCrLf)
                    tboxlogs.Text += ("Event code :" & Item1.eventcode & vbCrLf)
                    tboxlogs.Text += ("Log :" & Item1.logfile & vbCrLf)
                    tboxlogs.Text += ("Source :" & Item1.sourcename & vbCrLf)
                    tboxlogs.Text += ("Type :" & Item1.type & vbCrLf)
                    tboxlogs.Text += (Item1.message & vbCrLf & "****************************" & vbCrLf)

                Next
                If logCollection.Count = 0 Then
                    tboxlogs.Text = "No event logs were found for the given time and date"

                End If
                TabControl1.SelectedIndex = 2
                Cursor.Current = System.Windows.Forms.Cursors.Default
            Catch erroreventlogout As Exception
                MessageBox.Show("Cannot query events logs from " & systemname & ". Make sure the system is on network and you have sufficient privileges")

            End Try
        Else
            MessageBox.Show("You must enter a computer name", "Computer name can't be empty", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub


    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Click

    End Sub

    Private Sub c1selall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1selall.Click
        ' Button to select all items in the  check box

        Dim intGbl As Integer
        For intGbl = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(intGbl, True)
        Next

    End Sub

    Private Sub c1deselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1deselall.Click
        ' Button to deselect all items in the  check box
        Dim intGbl As Integer
        For intGbl = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(intGbl, False)
        Next
    End Sub

    Private Sub c2selall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c2selall.Click
        ' Button to select all items in the  check box

        Dim intGbl As Integer
        For intGbl = 0 To CheckedListBox2.Items.Count - 1
            CheckedListBox2.SetItemChecked(intGbl, True)
        Next
    End Sub

    Private Sub c2deselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c2deselall.Click
        ' Button to deselect all items in the  check box
        Dim intGbl As Integer
        For intGbl = 0 To CheckedListBox2.Items.Count - 1
            CheckedListBox2.SetItemChecked(intGbl, False)
        Next
    End Sub

    Private Sub Label2_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        ' The links open through the desktop's xdg-open, as Mono's shell execute can't open a URL.
        System.Diagnostics.Process.Start("xdg-open", "http://homepage.example")

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        LinkLabel2.LinkVisited = True
        System.Diagnostics.Process.Start("xdg-open", "http://blog.example")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        LinkLabel3.LinkVisited = True
        System.Diagnostics.Process.Start("xdg-open", "mailto:support@mail.example")
    End Sub

    Private Sub tabInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabInfo.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub
End Class
