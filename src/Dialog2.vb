Public Class Dialog2
    ''' <summary>
    ''' Holds the Yes/No result of the confirmation message boxes in the startup and uninstall
    ''' handlers, compared against vbYes.
    ''' </summary>
    Dim r As Integer
    ''' <summary>
    ''' Rebuilt before each registry access from the assembly's folder plus "\huphelper.exe"; this
    ''' full path is what gets written as the Run-key value when startup is enabled.
    ''' </summary>
    Dim newkey As String
    Dim appdir As String

    ''' <summary>
    ''' Saving needs Windows admin rights and a non-empty admin password typed identically in
    ''' TextBox1 and TextBox4. It then writes the password under "p1" and the checked printers under
    ''' "SP", reloads the printer list and starts the timers.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' Without admin rights the dialog closes at once, so nothing reaches the registry.
        If hasadminrights = False Then
            MsgBox("Changes will not be saved, must be logged in under a user with Windows ADMIN rights!", MsgBoxStyle.Information)
            Me.Close()
            Exit Sub
        End If
        If TextBox1.Text = "" Or TextBox4.Text = "" Then
            MsgBox("You must provide ADMIN Password!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TextBox1.Text <> TextBox4.Text Then
            MsgBox("ADMIN PSWDs do not match!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim a As Integer
        Dim selectedprinter As String

        ' ListBox1 runs parallel to CheckedListBox1, so index a in ListBox1 holds the password for
        ' printer a. Each checked printer adds "name<*>password!!!!"; for example, printers P1 (pw
        ' "x") and P2 (pw "y") give "P1<*>x!!!!P2<*>y!!!!".
        For a = 0 To CheckedListBox1.Items.Count - 1
            If CheckedListBox1.GetItemCheckState(a) = CheckState.Checked Then
                selectedprinter = selectedprinter & CheckedListBox1.Items.Item(a).ToString & "<*>" & ListBox1.Items(a) & "!!!!"
            End If
        Next

        WriteToRegistry(TextBox1.Text, "p1")

        ' With no printer checked an empty string would be stored, so a lone "!!!!" separator is
        ' saved instead. The parser in Dialog2_Load reads that as one empty entry that matches no
        ' printer.
        If selectedprinter = "" Then selectedprinter = "!!!!"

        WriteToRegistry(selectedprinter, "SP")
        loadprinters()

        MsgBox("Password Data Saved - Print Lock loaded and ready!", MsgBoxStyle.Information)

        ' The usewmi flag decides which Form1 timers drive monitoring: Timer1 and Timer2 in one
        ' mode, Timer3 alone in the other.
        If usewmi = True Then
            Form1.Timer1.Enabled = True
            Form1.Timer2.Enabled = True
        Else
            Form1.Timer3.Enabled = True


        End If

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    
    Private Sub Dialog2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim chosen, passwords As String
        Dim startupentry As String

        ' Non-admin users lose the startup-toggle and uninstall buttons, since both write to
        ' HKEY_LOCAL_MACHINE.
        If hasadminrights = False Then
            Button3.Visible = False
            Button5.Visible = False

        End If


        TextBox1.Text = ReadFromRegistry("p1")
        passwords = ReadFromRegistry("sp")


        Dim colonlocation As Integer
        Dim predata, postdata As String
        Dim whatsleft As String
        Dim a As Integer
        chosen = ""

        ' The designer text of Version is used as a format string, with {0} and {1} filled by the
        ' major and minor version numbers.
        Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        flicense.Text = "LIC TO: " & licenseto



        ' Rebuilds the printer list from the installed printers. Each printer gets an empty
        ' password slot in ListBox1, so the two lists stay index-aligned.
        CheckedListBox1.Items.Clear()

        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            CheckedListBox1.Items.Add(strPrinter)
            ListBox1.Items.Add("")

            chosen = ""

            ' Scans the whole stored "SP" string again for each printer. Characters build up in
            ' chosen until a "!!!!" separator, where the entry is split at "<*>" into a name and a
            ' password. A single "!" inside a name or password is kept, because only four in a row
            ' end an entry.
            For a = 1 To Len(passwords)
                whatsleft = Mid(passwords, a, 1)
                If whatsleft = "!" And Mid(passwords, a, 4) = "!!!!" Then
                    ' Trace for "P1<*>pw!!!!": at a=8, chosen="P1<*>pw" and InStr finds "<*>" at
                    ' 3. predata="P1" and postdata=Mid(chosen,6)="pw". An entry without "<*>"
                    ' gives an empty password and keeps the whole text as the name.
                    colonlocation = InStr(chosen, "<*>")
                    If colonlocation Then
                        predata = Mid(chosen, 1, colonlocation - 1)
                        postdata = Mid(chosen, colonlocation + 3)
                        chosen = predata
                        whatsleft = postdata

                    Else
                        whatsleft = ""
                    End If

                    ' Skips the other three "!" characters; the loop's own step then moves past
                    ' the separator. In the example a becomes 11, then 12, and the scan ends.
                    a = a + 3

                    ' On a name match the printer just added (the last item) is checked and its
                    ' password placed in the matching ListBox1 slot.
                    If strPrinter = chosen Then
                        CheckedListBox1.SetItemChecked(CheckedListBox1.Items.Count - 1, True)
                        ListBox1.Items(CheckedListBox1.Items.Count - 1) = whatsleft
                    End If

                    chosen = ""
                Else
                    chosen = chosen & whatsleft
                End If
            Next


        Next

        If hasadminrights = True Then


            ' GetDirectoryName on the CodeBase URI leaves a "file:\" prefix ahead of the drive
            ' path, so the first six characters are cut off to get a plain folder path.
            newkey = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
            If newkey.Substring(0, 6) = "file:\" Then newkey = newkey.Substring(6)

            appdir = newkey

            newkey = newkey & "\huphelper.exe"



            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' An empty or missing Run value labels the button for enabling startup; any other
            ' value labels it for disabling.
            startupentry = regKey.GetValue("PrintLock")
            If startupentry = "" Then
                Button3.Text = "ENABLE PRINTLOCK IN SYSTEM STARTUP"
            Else
                Button3.Text = "DISABLE PRINTLOCK IN SYSTEM STARTUP"
            End If
            regKey.Close()


        Else

            Button3.Visible = False
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TextBox1.Text = "" Then
            MsgBox("You must provide BOTH passwords!", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' Leaves the dialog with a Cancel result once TextBox1 holds something.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub
    Private Sub Label10_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        Dim b As String
        ' Checking a printer opens Dialog5 with both text boxes cleared and stores whatever
        ' TextBox3 holds afterwards as that printer's password. Unchecking it clears the password
        ' slot.
        If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
            'password goes here
            Dialog5.TextBox2.Text = ""
            Dialog5.TextBox3.Text = ""
            Dialog5.ShowDialog()
            b = Dialog5.TextBox3.Text
            ListBox1.Items(CheckedListBox1.SelectedIndex) = b
            ' Names starting with "\\" are UNC paths, which is how shared network printers appear
            ' in the installed list.
            If Strings.Left(CheckedListBox1.Items(CheckedListBox1.SelectedIndex), 2) = "\\" Then
                MsgBox("IMPORTANT: You are placing a password on a network printer. It is recommended that you access the advanced properties on the 'Shared Printer Server' and select 'Start Printing after last page is spooled'", MsgBoxStyle.Information)
            End If
        Else
            ListBox1.Items(CheckedListBox1.SelectedIndex) = ""
            'leave blank
        End If


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any error raised while cancelling queued jobs skips straight to the message, so jobs
        ' after the failing one are not tried.
        On Error GoTo L0
        killjobs_pq()
        Application.DoEvents()
        Exit Sub
L0:
        MsgBox("Not all jobs could be cancelled: " & Err.Description, MsgBoxStyle.Information)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Resume Next returns after the message to the statement after the failing one. Remaining
        ' paused jobs are still resumed, and pausedjobs is cleared even if one failed.
        On Error GoTo L0
        Dim key As String
        Dim value As String
        For Each itm In pausedjobs
            value = itm.value
            key = itm.key

            resumejob(key, value)
        Next

        pausedjobs.Clear()
        Exit Sub
L0:
        MsgBox("A job could not be printed: " & Err.Description, MsgBoxStyle.Information)
        Resume Next

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim a As Integer

        ' The action is chosen from the button's current caption, so the captions here must match
        ' those set in Dialog2_Load and at the end of this handler.
        If Button3.Text = "DISABLE PRINTLOCK IN SYSTEM STARTUP" Then
            r = MsgBox("Do you wish to remove PrintLock from starting up when PC reboots? ", MsgBoxStyle.YesNo)
            If r = vbYes Then

                newkey = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
                If newkey.Substring(0, 6) = "file:\" Then newkey = newkey.Substring(6)
                appdir = newkey
                newkey = newkey & "\huphelper.exe"

                regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

                ' This DeleteValue call is made without the second argument, which means an
                ' exception if the value is already gone.
                regKey.DeleteValue("PrintLock")
                regKey.Close()
                Beep()
                MsgBox("Print Lock has been removed from start up!", MsgBoxStyle.Information)
            End If
        Else
            newkey = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
            If newkey.Substring(0, 6) = "file:\" Then newkey = newkey.Substring(6)
            appdir = newkey
            newkey = newkey & "\huphelper.exe"
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' A missing value comes back as Nothing and converts to 0. Only in that case is the
            ' helper path written.
            a = regKey.GetValue("PrintLock")

            If a = 0 Then
                regKey.SetValue("PrintLock", newkey)
            End If
            regKey.Close()
            Beep()
            MsgBox("Print Lock has been added to start up!", MsgBoxStyle.Information)
        End If
        ' The caption is set again from what the registry now holds, not from the branch just
        ' taken.
        newkey = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        If newkey.Substring(0, 6) = "file:\" Then newkey = newkey.Substring(6)
        appdir = newkey
        newkey = newkey & "\huphelper.exe"

        Dim startupentry As String
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        startupentry = regKey.GetValue("PrintLock")
        If startupentry = "" Then
            Button3.Text = "ENABLE PRINTLOCK IN SYSTEM STARTUP"
        Else
            Button3.Text = "DISABLE PRINTLOCK IN SYSTEM STARTUP"
        End If
        regKey.Close()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' After confirmation, every process named "huphelper" is killed, then End stops this
        ' application outright, without running normal form-closing code.
        Dim input As Integer = MsgBox("Are you sure you wish to close PRINTLOCK? ", MsgBoxStyle.YesNo)
        If input = vbYes Then
            loadhelper = False
            Dim myProcesses() As Process
            Dim myProcess As Process

            ' Obtain a reference to the processes with the specified names. 
            myProcesses = Process.GetProcessesByName("huphelper")

            ' Stop all processes referenced. 
            For Each myProcess In myProcesses
                myProcess.Kill()
            Next
            Application.DoEvents()
            End

        End If


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        r = MsgBox("Are you sure you wish to UNINSTALL PrintLock? ", MsgBoxStyle.YesNo)
        ' The installer product code is handed to MsiExec below.
        Dim ProductCode As String = "{CD97A3D8-EA4D-4792-8DB5-5D5B4A7A918D}"
        If r = vbYes Then
            newkey = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
            If newkey.Substring(0, 6) = "file:\" Then newkey = newkey.Substring(6)
            appdir = newkey
            newkey = newkey & "\huphelper.exe"
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

            ' Passing False makes DeleteValue ignore a missing value, so uninstall goes on even
            ' when startup was never enabled.
            regKey.DeleteValue("PrintLock", False)
            regKey.Close()


            ' The installer is started in its own process before the helpers are killed and this
            ' program ends, so it keeps running after End.
            r = Shell("MsiExec.exe /I" & ProductCode, AppWinStyle.NormalFocus)
            Application.DoEvents()

            loadhelper = False
            Dim myProcesses() As Process
            Dim myProcess As Process

            ' Obtain a reference to the processes with the specified names. 
            myProcesses = Process.GetProcessesByName("huphelper")

            ' Stop all processes referenced. 
            For Each myProcess In myProcesses
                myProcess.Kill()
            Next
            Application.DoEvents()

            End
        End If
    End Sub

    Private Sub CheckedListBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedValueChanged

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' In VB a string compared with = to Nothing also matches the empty string. Either
        ' "FFFFFF", Nothing or "" opens the registration dialog with the free-mode notice.
        If licenseto = "FFFFFF" Or licenseto = Nothing Then
            Dialog4.fstatus.Text = "UNREGISTERED"
            Dialog4.TextBox2.Text = "Without a unlock code, Printlock will run in free mode as per the agreement on " & _
                                    "the next window."
            Dialog4.TextBox2.Text = Dialog4.TextBox2.Text & vbCrLf & vbCrLf
            Dialog4.TextBox2.Text = Dialog4.TextBox2.Text & "This license is valid on 1 PC only!"

            Dialog4.ShowDialog()

        Else
            MsgBox("Already Reigstered!", MsgBoxStyle.Information)
            Exit Sub

        End If

    End Sub

    Private Sub RectangleShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape1.Click

    End Sub

    
End Class
