''' <summary>
''' Memo-entry dialog that puts focus in the memo box on load and lets the user set the memo's text
''' colour. It closes with OK or Cancel, and the caller reads the entered text and colour from the
''' form.
''' </summary>
Public Class frmFusen

    Public intPoint As Integer
    Public dblYPoint As Double


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        'フォームを閉じないとデザイナーのコントロールが非表示になってしまう
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmFusen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextMemo.Select()
    End Sub

    Private Sub btnFsnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFsnFont.Click
        ' The colour changes only on OK; cancelling the colour dialog keeps the current text
        ' colour.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TextMemo.ForeColor = ColorDialog1.Color
        End If


    End Sub
End Class
