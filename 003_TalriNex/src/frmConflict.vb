Public Class frmConflict

    ''' <summary>
    ''' The Handles clause ties this to btnChooseNeither, not the Button2 name.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseNeither.Click

    End Sub
End Class
