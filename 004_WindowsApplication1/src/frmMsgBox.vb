''' <summary>
''' Message box form that closes itself after a countdown shown in its OK button caption, or at once
''' when that button is clicked.
''' </summary>
Public Class frmMsgBox

    Private Sub TimerMsgbox_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMsgbox.Tick

        ' Each tick lowers the number in the caption by one, and the tick after 0 closes the form,
        ' so a caption starting at 10 closes on the eleventh tick; any other caption matches no
        ' case and is left unchanged.
        Select Case cmdOk.Text
            Case "(10) סגור"
                cmdOk.Text = "(9) סגור"
            Case "(9) סגור"
                cmdOk.Text = "(8) סגור"
            Case "(8) סגור"
                cmdOk.Text = "(7) סגור"
            Case "(7) סגור"
                cmdOk.Text = "(6) סגור"
            Case "(6) סגור"
                cmdOk.Text = "(5) סגור"
            Case "(5) סגור"
                cmdOk.Text = "(4) סגור"
            Case "(4) סגור"
                cmdOk.Text = "(3) סגור"
            Case "(3) סגור"
                cmdOk.Text = "(2) סגור"
            Case "(2) סגור"
                cmdOk.Text = "(1) סגור"
            Case "(1) סגור"
                cmdOk.Text = "(0) סגור"
            Case "(0) סגור"
                Me.Close()
        End Select

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()

    End Sub
End Class
