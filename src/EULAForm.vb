''' <summary>
''' Modal agreement dialog whose buttons set DialogResult and close it; the installer aborts
''' installation when ShowDialog returns Cancel.
''' </summary>
Public Class EULAForm

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' ShowDialog returns the DialogResult set before Close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnDecline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecline.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
