''' <summary>
''' Sets bOK on closing to whether the dialog's result was OK.
''' </summary>
Public Class frmLgIn
    Public bOK As Boolean

    Private Sub frmLgIn_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        bOK = (DialogResult = DialogResult.OK)
    End Sub
End Class
