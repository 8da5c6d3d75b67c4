Public Class frmSplash

    ''' <summary>
    ''' Ferme la fenêtre d'a propos de ...
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
