''' <summary>
''' Lets the dialog close only when both printer password boxes match; otherwise it shows a message
''' and stays open.
''' </summary>
Public Class Dialog5

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If TextBox2.Text <> TextBox3.Text Then
            MsgBox("Printer PSWDs do not match!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Close()
    End Sub
End Class
