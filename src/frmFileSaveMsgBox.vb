''' <summary>
''' Modal save-confirmation dialog that reports the user's choice only through DialogResult: Yes, OK
''' for the yes-to-all button, or No. The Y, A and N keys call the same click handlers as the
''' buttons.
''' </summary>
Public Class frmFileSaveMsgBox

    Private Sub frmFileSaveMsgBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Y,A,Nのキー割り
        If e.KeyCode = Keys.Y Then
            Call cmdYes_Click(sender, e)
        ElseIf e.KeyCode = Keys.A Then
            Call cmdAllYes_Click(sender, e)
        ElseIf e.KeyCode = Keys.N Then
            Call cmdNo_Click(sender, e)
        End If

    End Sub
    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click

        Me.DialogResult = Windows.Forms.DialogResult.Yes

        Close()
    End Sub

    Private Sub cmdAllYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllYes.Click
        ' Yes-to-all is returned as OK, not as a separate value, so callers must read OK as "apply
        ' to all".
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Close()
    End Sub


End Class
