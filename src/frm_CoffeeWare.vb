''' <summary>
''' Dialog form whose one handler closes it when OK is clicked.
''' </summary>
Public Class frm_CoffeeWare
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' ダイアログを閉じる
        Me.Close()
    End Sub
End Class
