' Stand-in for System.Printing, which Mono lacks: only the members that symeria calls, each handing
' its work on to CUPS's own tools (lpstat, lp and cancel).
Public Class LocalPrintServer
    Public Function GetPrintQueue(ByVal name As String) As PrintQueue
        Return New PrintQueue(name)
    End Function

    Public Function GetPrintQueues() As List(Of PrintQueue)
        GetPrintQueues = New List(Of PrintQueue)
        For Each name As String In Cups("lpstat", "-e")
            GetPrintQueues.Add(New PrintQueue(name))
        Next
    End Function
End Class

Public Class PrintQueue
    Dim name As String

    Public Sub New(ByVal name As String)
        Me.name = name
    End Sub

    'the jobs of this queue alone: an empty or unknown name gives none
    Public Function GetPrintJobInfoCollection() As List(Of PrintSystemJobInfo)
        GetPrintJobInfoCollection = New List(Of PrintSystemJobInfo)
        For Each line As String In Cups("lpstat", "-o """ & name & """")
            Dim id As String = Split(line)(0)
            If id.StartsWith(name & "-") Then GetPrintJobInfoCollection.Add(GetJob(Mid(id, Len(name) + 2)))
        Next
    End Function

    Public Function GetJob(ByVal id As Integer) As PrintSystemJobInfo
        Return New PrintSystemJobInfo With {.JobIdentifier = id}
    End Function
End Class

Public Class PrintSystemJobInfo
    Public JobIdentifier As Integer

    Public Sub Pause()
        Cups("lp", "-i " & JobIdentifier & " -H hold")
    End Sub

    Public Sub [Resume]()
        Cups("lp", "-i " & JobIdentifier & " -H resume")
    End Sub

    Public Sub Cancel()
        Cups("cancel", JobIdentifier)
    End Sub
End Class

Module CupsTools
    'runs a CUPS tool and gives the lines that it prints
    Function Cups(ByVal tool As String, ByVal arguments As String) As String()
        Dim p As Process = Process.Start(New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Cups = p.StandardOutput.ReadToEnd().Split(New Char() {vbLf}, StringSplitOptions.RemoveEmptyEntries)
        p.WaitForExit()
    End Function
End Module
