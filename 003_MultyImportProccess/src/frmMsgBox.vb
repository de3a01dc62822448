''' <summary>
''' A form that closes itself when its OK button is clicked, or after a countdown shown on that
''' button's caption. Each timer tick matches the caption exactly and swaps in the next lower
''' number. Starting from 10, the caption reaches 0 after ten ticks and the eleventh tick closes the
''' form. A caption not in the list is left unchanged, so the timer never closes the form. On load,
''' the background is set to RGB(171, 230, 252).
''' </summary>
Public Class frmMsgBox

    Private Sub TimerMsgbox_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMsgbox.Tick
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

    Private Sub frmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = ColorTranslator.FromOle(RGB(171, 230, 252))
    End Sub
End Class
