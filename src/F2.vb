Friend Class F2
    Inherits System.Windows.Forms.Form

    Private Sub F2_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version is the " rev ..." part of the main window's title, as Wave_Write takes it.
        AboutLbl_0.Text = MTITLE
        AboutLbl_1.Text = Mid(F01.Text, InStr(F01.Text, "rev"))
    End Sub

    Private Sub AboutOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles AboutOK.Click
        Me.Close()
    End Sub
End Class
