Public Class frmConflict

    ''' <summary>
    ''' Each button ends the dialog: Yes keeps Cyvonia's version, No the local one, Ignore neither.
    ''' </summary>
    Private Sub btnChooseNeither_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseNeither.Click
        Me.DialogResult = DialogResult.Ignore
    End Sub

    Private Sub btnChooseCyvonia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseCyvonia.Click
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub btnChooseLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseLocal.Click
        Me.DialogResult = DialogResult.No
    End Sub
End Class
