''' <summary>
''' Runs the print lock. With no admin password stored, loading opens the Dialog2 console; otherwise
''' it loads the protected printers and starts Timer3. Each tick pauses new jobs on protected
''' printers, records them in pausedjobs and resumes a job only when its printer's password is
''' typed. Button1 reopens the console behind the admin password.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReadFromRegistry("p1") = "" Then
            Dialog2.ShowDialog()
        Else
            loadprinters()
            Timer3.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If InputBox("Enter the ADMIN Password:", "PrintLock") = ReadFromRegistry("p1") Then
            Dialog2.ShowDialog()
        Else
            MsgBox("Wrong ADMIN Password!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim a As Integer
        Dim ObjPrintServ As New LocalPrintServer

        ' Kept off while the modal prompts are open, so a tick cannot start again inside its own
        ' InputBox.
        Timer3.Enabled = False
        For a = 1 To protected_printers_count
            For Each job As PrintSystemJobInfo In ObjPrintServ.GetPrintQueue(protected_printers(a)).GetPrintJobInfoCollection()
                ' Jobs already in pausedjobs are skipped whether they were resumed or not, so each
                ' job is paused and asked about once.
                If Not pausedjobs.ContainsKey(job.JobIdentifier) Then
                    job.Pause()
                    pausedjobs.Add(job.JobIdentifier, protected_printers(a))
                    'a wrong password leaves the job held for PRINT ALL JOBS or CANCEL ALL JOBS
                    If InputBox("Enter the password of printer " & protected_printers(a) & ":", "PrintLock") = protected_passwords(a) Then
                        resumejob(job.JobIdentifier, protected_printers(a))
                    End If
                End If
            Next
        Next
        Timer3.Enabled = True
    End Sub
End Class
