''' <summary>
''' Holds the state the forms share and the calls behind it. Settings are values under
''' HKLM\Software\symeria. loadprinters turns the "sp" value into the 1-based protected_printers and
''' protected_passwords arrays, and pausedjobs records each job the lock has paused. killjobs_pq and
''' resumejob act on the print server.
''' </summary>
Module Module1
    ''' <summary>
    ''' Worked out once, when the module is first used.
    ''' </summary>
    Public hasadminrights As Boolean = New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
    Public usewmi As Boolean
    Public licenseto As String
    Public loadhelper As Boolean
    Public regKey As RegistryKey
    Public protected_printers_count As Integer
    Public protected_printers(), protected_passwords() As String
    'the jobs that the lock has paused: job id to printer name
    Public pausedjobs As New Hashtable

    Sub Main()
        Application.Run(Form1)
    End Sub

    Public Sub WriteToRegistry(ByVal value As String, ByVal name As String)
        On Error Resume Next
        ' Value names are lowercased, so "SP" and "sp" are the same value; the key is created if
        ' missing, and any error is dropped.
        Registry.LocalMachine.CreateSubKey("Software\symeria").SetValue(LCase(name), value)
    End Sub

    Public Function ReadFromRegistry(ByVal name As String) As String
        On Error Resume Next
        ' A missing key makes OpenSubKey return Nothing and the next line throw; On Error Resume
        ' Next skips that, leaving this empty string.
        ReadFromRegistry = ""
        ReadFromRegistry = Registry.LocalMachine.OpenSubKey("Software\symeria").GetValue(LCase(name), "")
    End Function

    'turns the saved printers and passwords into protected_printers() and protected_passwords()
    Public Sub loadprinters()
        Dim a As Integer
        Dim savedinfo As String

        savedinfo = ReadFromRegistry("sp")
        ' Each entry ends in four exclamation marks, so Len\4 bounds the count; index 0 stays
        ' unused.
        ReDim protected_printers(Len(savedinfo) \ 4), protected_passwords(Len(savedinfo) \ 4)
        protected_printers_count = 0


        Dim sub1 As String = ""
        Dim myColonLocation As Integer
        Dim string1 As String
        Dim string2 As String
        Dim whatsleft As String

        For a = 1 To Len(savedinfo)
            whatsleft = Mid(savedinfo, a, 1)
            ' For "A<*>pw!!!!", characters gather in sub1 until the first "!", when sub1 is
            ' "A<*>pw". The first <*> splits it into printer "A" and password "pw", and a = a + 3
            ' skips the other three marks.
            If whatsleft = "!" And Mid(savedinfo, a, 4) = "!!!!" Then
                myColonLocation = InStr(sub1, "<*>")
                If myColonLocation Then
                    string1 = Mid(sub1, 1, myColonLocation - 1)
                    string2 = Mid(sub1, myColonLocation + 3)
                    sub1 = string1
                    whatsleft = string2

                Else
                    whatsleft = ""
                End If

                'send printer to protected printers array
                a = a + 3
                protected_printers_count = protected_printers_count + 1
                protected_printers(protected_printers_count) = sub1
                protected_passwords(protected_printers_count) = whatsleft


                sub1 = ""
            Else
                sub1 = sub1 & whatsleft
            End If
        Next
    End Sub

    Public Sub killjobs_pq()
        Dim ObjPrintServ As New LocalPrintServer
        For Each pq As PrintQueue In ObjPrintServ.GetPrintQueues()
            For Each job As PrintSystemJobInfo In pq.GetPrintJobInfoCollection()
                job.Cancel()
            Next
        Next
        ' Every job on every queue has just been cancelled, protected or not, so no recorded job
        ' is left.
        pausedjobs.Clear()
    End Sub

    Public Sub resumejob(ByVal key As Integer, ByVal value As String)
        Dim ObjPrintServ As New LocalPrintServer
        ObjPrintServ.GetPrintQueue(value).GetJob(key).Resume()
    End Sub
End Module
