'Sets up what the program runs on: a fresh Mono registry with the key that Windows always has, and two
'stopped CUPS queues of the tests' own on file:///dev/null, removed afterwards.
Public Class Host
    Implements IDisposable
    ''' <summary>
    ''' Queue names without a hyphen, which Print relies on when it reads the job id after the
    ''' hyphen.
    ''' </summary>
    Public Shared ReadOnly Queues() As String = {"symtestA", "symtestB"}
    Dim registry As String = IO.Path.Combine(IO.Path.GetTempPath(), "symeria-tests-" & Guid.NewGuid().ToString())

    Public Sub New()
        ' Mono reads its registry from this folder, so this is set before the program's code
        ' touches the registry.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", registry)
        ' The Run key must exist, since the test constructor opens it and calls DeleteValue on the
        ' result.
        IO.Directory.CreateDirectory(registry & "/LocalMachine/software/microsoft/windows/currentversion/run")
        For Each q As String In Queues
            Run("lpadmin", "-p " & q & " -E -v file:///dev/null")
            ' A disabled queue keeps its jobs, so lpstat can list them and hold, resume and cancel
            ' have something to act on.
            Run("cupsdisable", q)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each q As String In Queues
            Run("lpadmin", "-x " & q)
        Next
        IO.Directory.Delete(registry, True)
    End Sub

    Public Shared Function Run(ByVal tool As String, ByVal arguments As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Run = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
    End Function
End Class

''' <summary>
''' xUnit builds one Host for the whole class and a new ConsoleTests for each test, so the
''' constructor resets the state before every test.
''' </summary>
Public Class ConsoleTests
    Implements IClassFixture(Of Host)
    Dim answerer As Timer
    ''' <summary>
    ''' The forms that Answer has stepped, in order; tests check its count and entries to see which
    ''' dialogs opened.
    ''' </summary>
    Dim answered As New List(Of Form)
    Dim A As String = Host.Queues(0)
    Dim B As String = Host.Queues(1)

    'the program's forms as its own code reaches them: one set a thread
    Private Shared Function Forms() As symeria.My.MyProject.MyForms
        Return symeria.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Setting a default form to Nothing makes its next use build a new one, so no test sees
    ''' another test's form.
    ''' </summary>
    Public Sub New()
        Forms.Form1 = Nothing
        Forms.Dialog2 = Nothing
        Forms.Dialog4 = Nothing
        Forms.Dialog5 = Nothing
        ' The False arguments keep both deletes from throwing when the key or value is absent.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\symeria", False)
        Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue("PrintLock", False)
        For Each q As String In Host.Queues
            Host.Run("cancel", "-a " & q)
        Next
        ' The module works this out once from the real user; the tests set it to choose the admin
        ' or non-admin path.
        hasadminrights = True
        pausedjobs.Clear()
        protected_printers_count = 0
    End Sub

    'answers the modal forms that the program opens, a step each, in the order given
    Sub Answer(ByVal ParamArray steps() As Action(Of Form))
        ' The timer ticks on this thread while a modal form's own loop runs, so Answer must come
        ' before the call that opens the form, which blocks until it closes.
        answerer = New Timer With {.Interval = 100}
        AddHandler answerer.Tick, Sub()
                                      Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      ' A form that isn't modal, or a used-up list of steps,
                                      ' leaves the tick idle; a form that stays open after its
                                      ' step is answered again with the next step.
                                      If Not f.Modal Or answered.Count = steps.Length Then Exit Sub
                                      answered.Add(f)
                                      ' BeginInvoke lets the tick return before the step runs;
                                      ' after the Add, the count less one is the index of this
                                      ' step.
                                      f.BeginInvoke(steps(answered.Count - 1), f)
                                  End Sub
        answered.Clear()
        answerer.Start()
    End Sub

    ''' <summary>
    ''' Ampersands are dropped, so "&amp;OK" matches "OK"; only the form's own controls are
    ''' searched, and every match is clicked.
    ''' </summary>
    Shared Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       If TypeOf c Is Button And c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick()
                   Next
               End Sub
    End Function

    ''' <summary>
    ''' Fills each text box on the form and presses OK, which answers an InputBox.
    ''' </summary>
    Shared Function Type(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       If TypeOf c Is TextBox Then c.Text = text
                   Next
                   Press("OK")(f)
               End Sub
    End Function

    Shared ReadOnly Close As Action(Of Form) = Sub(f) f.Close()

    ''' <summary>
    ''' Pumps messages so both timers run on this thread; after ten seconds the assertion fails
    ''' instead of waiting on.
    ''' </summary>
    Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until condition() Or Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    ''' <summary>
    ''' lp answers like "request id is symtestA-7 (1 file(s))": the part after the first hyphen, up
    ''' to the space, is the job id, 7.
    ''' </summary>
    Shared Function Print(ByVal queue As String) As Integer
        Return Split(Host.Run("lp", "-d " & queue & " /etc/hostname"), "-")(1).Split(" ")(0)
    End Function

    ''' <summary>
    ''' In the long listing, the line after the job's own line must mention
    ''' job-hold-until-specified.
    ''' </summary>
    Shared Function Held(ByVal id As Integer) As Boolean
        Return Host.Run("lpstat", "-l -o").Contains("-" & id & " ") And Split(Host.Run("lpstat", "-l -o"), "-" & id & " ")(1).Split(vbLf)(1).Contains("job-hold-until-specified")
    End Function

    <Fact>
    Public Sub FirstStartOpensTheConsole()
        Answer(Close)
        Forms.Form1.Show()
        ' With no admin password stored, loading Form1 opens Dialog2 modally, so it is the first
        ' form answered.
        Assert.Same(Forms.Dialog2, answered(0))
    End Sub

    <Fact>
    Public Sub StartLoadsTheSavedPrintersAndTheLock()
        WriteToRegistry("adm", "p1")
        ' The mixed-case name lands in "sp"; B has nothing after <*>, so its password loads as
        ' empty.
        WriteToRegistry(A & "<*>pw!!!!" & B & "<*>!!!!", "SP")
        Forms.Form1.Show()
        Assert.Equal(2, protected_printers_count)
        Assert.Equal({A, "pw", B, ""}, {protected_printers(1), protected_passwords(1), protected_printers(2), protected_passwords(2)})
        Assert.True(Forms.Form1.Timer3.Enabled)
        Assert.Equal(0, Application.OpenForms.OfType(Of Dialog2).Count)
    End Sub

    <Fact>
    Public Sub TheConsoleOpensWithTheAdminPasswordOnly()
        WriteToRegistry("adm", "p1")
        Forms.Form1.Show()
        ' First click: the InputBox gets "wrong", then the message box gets OK. Second click:
        ' "adm" opens Dialog2, which is closed.
        Answer(Type("wrong"), Press("OK"), Type("adm"), Close)
        Forms.Form1.Button1.PerformClick()
        Assert.Equal(2, answered.Count)
        Forms.Form1.Button1.PerformClick()
        Assert.Same(Forms.Dialog2, answered(3))
    End Sub

    <Fact>
    Public Sub TheConsoleShowsPrintersPasswordsLicenceAndVersion()
        WriteToRegistry("adm", "p1")
        WriteToRegistry(B & "<*>pw!!!!", "sp")
        Forms.Dialog2.Show()
        Dim i As Integer = Forms.Dialog2.CheckedListBox1.Items.IndexOf(B)
        Assert.Contains(A, Forms.Dialog2.CheckedListBox1.Items.Cast(Of String))
        Assert.Equal({False, True}, {Forms.Dialog2.CheckedListBox1.GetItemChecked(Forms.Dialog2.CheckedListBox1.Items.IndexOf(A)), Forms.Dialog2.CheckedListBox1.GetItemChecked(i)})
        Assert.Equal("pw", Forms.Dialog2.ListBox1.Items(i))
        Assert.Equal({"adm", "LIC TO: ", "V: 1.00:00:00", "ENABLE PRINTLOCK IN SYSTEM STARTUP"}, {Forms.Dialog2.TextBox1.Text, Forms.Dialog2.flicense.Text, Forms.Dialog2.Version.Text, Forms.Dialog2.Button3.Text})
        Assert.True(Forms.Dialog2.Button3.Visible And Forms.Dialog2.Button5.Visible)
        ' A new Dialog2 is needed for its load to see the changed hasadminrights.
        Forms.Dialog2 = Nothing
        hasadminrights = False
        Forms.Dialog2.Show()
        Assert.False(Forms.Dialog2.Button3.Visible Or Forms.Dialog2.Button5.Visible)
    End Sub

    <Fact>
    Public Sub CheckingAPrinterAsksItsPasswordTwice()
        Forms.Dialog2.Show()
        Dim i As Integer = Forms.Dialog2.CheckedListBox1.Items.IndexOf(A)
        ' Different texts keep Dialog5 open behind a message box; once that is pressed away,
        ' matching texts let it close, so Dialog5 is answered at the first and third steps.
        Answer(Sub(d)
                   Forms.Dialog5.TextBox2.Text = "one"
                   Forms.Dialog5.TextBox3.Text = "two"
                   Forms.Dialog5.OK_Button.PerformClick()
               End Sub, Press("OK"), Sub(d)
                                         Forms.Dialog5.TextBox2.Text = "two"
                                         Forms.Dialog5.OK_Button.PerformClick()
                                     End Sub)
        Forms.Dialog2.CheckedListBox1.SetItemChecked(i, True)
        Forms.Dialog2.CheckedListBox1.SelectedIndex = i
        Assert.Equal({Forms.Dialog5, Forms.Dialog5}, {answered(0), answered(2)})
        Assert.Equal("two", Forms.Dialog2.ListBox1.Items(i))
        Forms.Dialog2.CheckedListBox1.SelectedIndex = Forms.Dialog2.CheckedListBox1.Items.IndexOf(B)
        Forms.Dialog2.CheckedListBox1.SetItemChecked(i, False)
        Forms.Dialog2.CheckedListBox1.SelectedIndex = i
        Assert.Equal("", Forms.Dialog2.ListBox1.Items(i))
    End Sub

    <Fact>
    Public Sub SavingRefusesBadAdminPasswordsAndUsersWithoutAdminRights()
        Forms.Dialog2.Show()
        ' Each refused save shows one message box: with no admin password, with mismatched ones,
        ' and for a user without admin rights.
        Answer(Press("OK"), Press("OK"), Press("OK"), Press("OK"))
        Forms.Dialog2.OK_Button.PerformClick()
        Forms.Dialog2.TextBox1.Text = "adm"
        Forms.Dialog2.TextBox4.Text = "adn"
        Forms.Dialog2.OK_Button.PerformClick()
        Assert.Equal(2, answered.Count)
        Forms.Dialog2.TextBox4.Text = "adm"
        hasadminrights = False
        Forms.Dialog2.OK_Button.PerformClick()
        Assert.Equal(3, answered.Count)
        Assert.Equal("", ReadFromRegistry("p1") & ReadFromRegistry("sp"))
    End Sub

    <Fact>
    Public Sub SavingStoresAndLoadsTheProtectedPrinters()
        Forms.Dialog2.Show()
        Dim i As Integer = Forms.Dialog2.CheckedListBox1.Items.IndexOf(A)
        Forms.Dialog2.CheckedListBox1.SetItemChecked(i, True)
        Forms.Dialog2.ListBox1.Items(i) = "pw"
        Forms.Dialog2.TextBox1.Text = "adm"
        Forms.Dialog2.TextBox4.Text = "adm"
        Answer(Press("OK"))
        Forms.Dialog2.OK_Button.PerformClick()
        ' The saved value has the form that loadprinters reads, and the save loads it straight
        ' back.
        Assert.Equal({"adm", A & "<*>pw!!!!"}, {ReadFromRegistry("p1"), ReadFromRegistry("sp")})
        Assert.Equal(1, protected_printers_count)
        Assert.Equal({A, "pw"}, {protected_printers(1), protected_passwords(1)})
        Assert.True(Forms.Form1.Timer3.Enabled)
        Assert.False(Forms.Dialog2.Visible)
    End Sub

    <Fact>
    Public Sub TheLockHoldsJobsOnProtectedPrintersUntilThePasswordIsGiven()
        WriteToRegistry("adm", "p1")
        WriteToRegistry(A & "<*>pw!!!!", "sp")
        Forms.Form1.Show()
        ' B is not protected, so its job is never paused or recorded.
        Dim other As Integer = Print(B)
        Dim wrong As Integer = Print(A)
        Answer(Type("nope"))
        ' Timer3 being on again means the tick that asked has finished.
        WaitFor(Function() answered.Count = 1 And Forms.Form1.Timer3.Enabled)
        Assert.True(Held(wrong))
        Dim right As Integer = Print(A)
        ' Answer clears answered, so a count of one here means the second prompt.
        Answer(Type("pw"))
        WaitFor(Function() answered.Count = 1 And Forms.Form1.Timer3.Enabled)
        Assert.Equal({True, False, False}, {Held(wrong), Held(right), Held(other)})
        ' A job stays in pausedjobs after a wrong password, and a Hashtable gives Nothing for the
        ' absent unprotected job.
        Assert.Equal({A, Nothing}, {pausedjobs(wrong), pausedjobs(other)})
    End Sub

    <Fact>
    Public Sub CancelAllJobsEmptiesEveryQueue()
        Print(A)
        pausedjobs.Add(Print(B), B)
        Forms.Dialog2.Show()
        Forms.Dialog2.Button1.PerformClick()
        Assert.Equal("", Host.Run("lpstat", "-o " & A & "," & B))
        Assert.Equal(0, pausedjobs.Count)
    End Sub

    <Fact>
    Public Sub PrintAllJobsReleasesTheHeldJobs()
        Dim id As Integer = Print(A)
        Host.Run("lp", "-i " & id & " -H hold")
        pausedjobs.Add(id, A)
        Forms.Dialog2.Show()
        Forms.Dialog2.Button2.PerformClick()
        Assert.False(Held(id))
        Assert.Equal(0, pausedjobs.Count)
    End Sub

    <Fact>
    Public Sub TheStartupButtonAddsAndRemovesTheRunValue()
        Dim run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Forms.Dialog2.Show()
        Answer(Press("OK"), Press("Yes"), Press("OK"))
        Forms.Dialog2.Button3.PerformClick()
        ' The Run value is expected to name huphelper.exe in the build folder, and the button's
        ' text to flip with it.
        Assert.EndsWith("net48\huphelper.exe", run.GetValue("PrintLock"))
        Assert.Equal("DISABLE PRINTLOCK IN SYSTEM STARTUP", Forms.Dialog2.Button3.Text)
        Forms.Dialog2.Button3.PerformClick()
        Assert.Null(run.GetValue("PrintLock"))
        Assert.Equal("ENABLE PRINTLOCK IN SYSTEM STARTUP", Forms.Dialog2.Button3.Text)
    End Sub

    <Fact>
    Public Sub ShutDownAndUninstallAnsweredNoChangeNothing()
        ' Button3 adds the Run value after its OK, and the No answers to Button4 and Button5 must
        ' leave it in place.
        Answer(Press("OK"), Press("No"), Press("No"))
        Forms.Dialog2.Show()
        Forms.Dialog2.Button3.PerformClick()
        Forms.Dialog2.Button4.PerformClick()
        Forms.Dialog2.Button5.PerformClick()
        Assert.Equal(3, answered.Count)
        Assert.NotNull(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("PrintLock"))
    End Sub

    <Fact>
    Public Sub RegisteringShowsTheUnregisteredStatus()
        Answer(Close)
        Forms.Dialog2.Show()
        Forms.Dialog2.Button6.PerformClick()
        Assert.Same(Forms.Dialog4, answered(0))
        ' Dialog4 is expected to report the unregistered state and free mode.
        Assert.Equal("UNREGISTERED", Forms.Dialog4.fstatus.Text)
        Assert.Contains("free mode", Forms.Dialog4.TextBox2.Text)
    End Sub
End Class
