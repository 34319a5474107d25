''' <summary>
''' Shows the manual in an embedded browser, loading this form's settings on open and saving them on
''' closing.
''' </summary>
Public Class frm_WebBrowser
    Private Sub frm_WebBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        My.Forms.cls_MySettings.prc_Read_Settings_frmWebBrowser()
        ' マニュアルを開く
        Me.WebBrowser.Url = New Uri("http://manual-host.example/software/manual/HowManyDaysLeft/00_manual.html")
    End Sub

    Private Sub frm_WebBrowser_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' 終了処理
        My.Forms.cls_MySettings.prc_Write_Settings_frmWebBrowser()
    End Sub

    Private Sub frm_WebBrowser_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Pins the label 4 pixels below the status strip's top, which moves whenever the form
        ' resizes.
        Me.lbl_Msg_Bottom.Location = New Point(20, Me.StatusStrip1.Top + 4)
    End Sub
End Class
