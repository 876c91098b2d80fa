'The helper that the Run value starts at logon: it starts symeria.exe from its own folder, and again
'whenever it ends, until the console stops the helper.
Module huphelper
    Sub Main()
        Do
            Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "symeria.exe")).WaitForExit()
        Loop
    End Sub
End Module
