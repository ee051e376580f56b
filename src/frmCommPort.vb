'==============================================================================
'
' フォーム名称 ： Ｃｏｍポート設定ウィンドウ
'  Form Name   ： frmCommPort
'  Module Name ： frmCommPort.vb
'
'==============================================================================
Option Strict Off
Option Explicit On

''' <summary>
''' Dialog that edits the shared port list gastrCommPort and the reading interval gintPressTimer.
''' </summary>
Public Class frmCommPort

    ' Comポート設定の読込処理
    Public Sub LoadCommPort(ByVal astrPort() As String)

        '全てのコンボボックスを空にする
        Me.cboNo1Port.Items.Clear()
        Me.cboNo2Port.Items.Clear()
        Me.cboNo3Port.Items.Clear()
        Me.cboNo4Port.Items.Clear()

        '空の「NO USE」項目を追加する
        Me.cboNo1Port.Items.Add("(NO USE)")
        ' Adding "(NO USE)" before any port name puts it at index 0 in every box, so it is the
        ' fallback selection whenever a saved name is not found.
        Me.cboNo2Port.Items.Add("(NO USE)")
        Me.cboNo3Port.Items.Add("(NO USE)")
        Me.cboNo4Port.Items.Add("(NO USE)")

        'コンボボックスにComポート名を追加する
        Dim i As Int32
        ' Each box gets the same names in the same order, so a given index means the same port in
        ' all four boxes.
        For i = LBound(astrPort) To UBound(astrPort)
            Me.cboNo1Port.Items.Add(astrPort(i))
            Me.cboNo2Port.Items.Add(astrPort(i))
            Me.cboNo3Port.Items.Add(astrPort(i))
            Me.cboNo4Port.Items.Add(astrPort(i))
        Next i

        'デフォルトでコンボボックスに前回使用していたComポート名を選定する

        i = Me.cboNo1Port.FindStringExact(gastrCommPort(0))
        ' FindStringExact returns -1 when the saved name is not in the list, for example a port no
        ' longer passed in, and the box then falls back to index 0, "(NO USE)".
        If i >= 0 Then
            Me.cboNo1Port.SelectedIndex = i
        Else
            Me.cboNo1Port.SelectedIndex = 0
        End If

        ' Slot n of gastrCommPort is shown in box n+1, and the same fallback applies.
        i = Me.cboNo2Port.FindStringExact(gastrCommPort(1))
        If i >= 0 Then
            Me.cboNo2Port.SelectedIndex = i
        Else
            Me.cboNo2Port.SelectedIndex = 0
        End If

        i = Me.cboNo3Port.FindStringExact(gastrCommPort(2))
        If i >= 0 Then
            Me.cboNo3Port.SelectedIndex = i
        Else
            Me.cboNo3Port.SelectedIndex = 0
        End If

        i = Me.cboNo4Port.FindStringExact(gastrCommPort(3))
        If i >= 0 Then
            Me.cboNo4Port.SelectedIndex = i
        Else
            Me.cboNo4Port.SelectedIndex = 0
        End If

        ' Milliseconds to seconds, e.g. 5000 gives 5; results outside 1 to 999 are held to that range.
        Me.nudTimer.Value = Math.Min(Math.Max(CInt(gintPressTimer / 1000), Me.nudTimer.Minimum), Me.nudTimer.Maximum)

    End Sub

    ''' <summary>
    ''' Nothing fills the boxes here, so they stay empty unless LoadCommPort is called before the
    ''' dialog is shown.
    ''' </summary>
    Private Sub frmCommPort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' 始め Ｃｏｍポート設定変更の処理
        gastrCommPort(0) = Me.cboNo1Port.Text
        ' The text is stored, so choosing the first item saves the literal "(NO USE)", which
        ' LoadCommPort later finds and selects again.
        gastrCommPort(1) = Me.cboNo2Port.Text
        gastrCommPort(2) = Me.cboNo3Port.Text
        gastrCommPort(3) = Me.cboNo4Port.Text
        ' Stored back in milliseconds, e.g. 5 seconds gives 5000.
        gintPressTimer = Me.nudTimer.Value * 1000

        ' A caller using ShowDialog can read OK here; only this path changes gastrCommPort and
        ' gintPressTimer.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        ' 終り Ｃｏｍポート設定変更の処理

    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' 始め フォームの処理をキャンセルする
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' Cancel closes the dialog and leaves both shared values as they were.
        Me.Close()
        ' 終り フォームの処理をキャンセルする
    End Sub


End Class
