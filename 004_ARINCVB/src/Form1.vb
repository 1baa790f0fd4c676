''' <summary>
''' Handles the window's events: RUN only repaints the receive-message box, the load and
''' device-number handlers are empty, and the exit button stops the program.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub RUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RUN.Click
        RxMessageBox.Refresh()
    End Sub

    Private Sub device_number_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles device_number.ValueChanged

    End Sub

    ''' <summary>
    ''' The End statement stops the process at once without closing the form normally, so
    ''' FormClosing and FormClosed handlers do not run.
    ''' </summary>
    Private Sub exit_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exit_button.Click
        End
    End Sub
End Class
