' Handles the mouse, buttons and menus of the pressure graph form: hover tooltips, zoom, file
' open/save/export, the separate log window, device version query, view mode cycling and
' sticky-note memos. Mouse movement stores the hovered point and pressure on frmFusen, and the
' memo menus later read those values back. The zoom and file handlers change shared state
' (mintMaxGraphData, mintZoom, mudtLogDatas, mudtFusenDatas). They then refresh in a fixed order:
' SetObjectScroll, then hsbGraph_ValueChanged, then DrawAllImages. When a log was split over
' several auto-save files, saving reloads each part and restores the in-memory data afterwards.
Imports System.IO

Partial Public Class frmNonoView
    Inherits System.Windows.Forms.Form

    '操作要素=================================================================
    'ver.2以降フォーマット変更
    'メモ空間配列


    Private Sub picGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGraph.MouseMove
        Dim MyMessage As String = Nothing

        Dim ToolTipString As String = ""
        Dim Press As Double
        Dim Status As Integer
        Dim intMemoColor As Integer
        Dim dblDmy As Double

        Dim i2 As Integer

        Dim aryPoint() As Integer
        Dim intFusenCount As Integer

        Dim intPoint As Integer
        Dim dblYPoint As Double

        ' Converts the cursor to a data point index and a pressure value. PosYToPress returns -1
        ' when the cursor is not over valid data, and the handler then leaves the tooltip
        ' unchanged.
        intPoint = PosXToPoint(e.X)

        dblYPoint = PosYToPress(e.Y)
        If dblYPoint = -1 Then
            'データまたぎ
            Exit Sub
        End If

        ' These values are what mnuFusenInput_Click and mnuFusenDelete_Click later act on, so the
        ' memo menus target the last point the mouse passed over.
        frmFusen.intPoint = intPoint
        frmFusen.dblYPoint = dblYPoint

        ' One screen column covers intIncreaseX points when zoomed out. At point 100 with
        ' intIncreaseX = 4, memos in points 100 to 103 are counted.
        intFusenCount = mudtFusenDatas.IsSaveMemoCount(intPoint, intPoint + mudtGraphDatas.intIncreaseX - 1)


        ' With no memo in the column, only the cursor point is listed, so the tooltip still shows
        ' its channel values.
        If intFusenCount = 0 Then

            ReDim aryPoint(0)
            aryPoint(0) = intPoint
            intFusenCount = 1

        Else
            ReDim aryPoint(intFusenCount - 1)
            mudtFusenDatas.GetSaveMemoPoints(intPoint, intPoint + mudtGraphDatas.intIncreaseX - 1, aryPoint, intFusenCount)
            ' If the first memo point is not the cursor point, the cursor point is appended and
            ' the array sorted. The tooltip then covers the cursor point as well as every memo
            ' point, in ascending order.
            If aryPoint(0) <> intPoint Then
                ReDim Preserve aryPoint(intFusenCount)
                aryPoint(intFusenCount) = intPoint
                Array.Sort(aryPoint)
                intFusenCount += 1
            End If

        End If


        For i1 As Integer = 0 To intFusenCount - 1

            If ToolTipString = "" Then

                ToolTipString = "Point=" & aryPoint(i1)

            Else
                ToolTipString = ToolTipString & vbNewLine & "Point=" & aryPoint(i1)
            End If

            ' Reads the four channels at this point. The index is made relative to intStartX
            ' because the log arrays begin at the first recorded point.
            For i2 = 0 To 3
                'データ取得
                Press = mudtLogDatas.GetPressDouble(i2, aryPoint(i1) - mudtLogDatas.intStartX)
                Status = mudtLogDatas.GetStatus(i2, aryPoint(i1) - mudtLogDatas.intStartX)

                ' A channel is listed only when it has a nonzero pressure and a valid status. Each
                ' line shows the channel number, the pressure in scientific notation and the
                ' status as 8 hex digits.
                If Press <> 0 And Status <> cintInvalidStatus Then
                    'ツールチップテキスト追加
                    ToolTipString = ToolTipString & vbNewLine & _
                    i2 + 1 & " : " & Format(Press, "0.00E+00") & " / " & IntToHexString(Status, 8)

                End If
            Next

            'メモ取得
            If mudtFusenDatas.GetMemo(aryPoint(i1), MyMessage, intMemoColor, dblDmy) = True Then
                ' A memo that exists but has empty text adds no line.
                If MyMessage.Length <> 0 Then
                    ToolTipString = ToolTipString & vbNewLine & MyMessage
                End If
            End If

        Next

        If ToolTipString.Length > 0 Then
            ttpGraphData.SetToolTip(picGraph, ToolTipString)
        Else
            ttpGraphData.SetToolTip(picGraph, "")
        End If

    End Sub

    Private Sub cmdLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLog.Click
        'ログ専用画面を表示します。

        'もし存在しない場合は作成します
        If IsNothing(gfrmLog) Then
            ' The log window is another instance of this same form, created once and reused on
            ' later clicks. Each click overwrites its contents.
            gfrmLog = New frmNonoView()
        End If

        '内容のコピー
        gfrmLog.SetObjectForLog(mintViewMode)
        gfrmLog.SetObjectMaxMinConboBox()

        ' The log window gets a clone of the log data, so scrolling or zooming there works on its
        ' own copy.
        gfrmLog.mudtLogDatas = mudtLogDatas.Clone()
        gfrmLog.Text = Me.Text & "(LOG)"

        '描画
        gfrmLog.Show()
        ' The window is shown before the scroll and redraw calls, so the controls are laid out
        ' when the graph is drawn.
        gfrmLog.BringToFront()
        gfrmLog.SetObjectScroll(False) '現在位置を反映させないというフラグ
        gfrmLog.hsbGraph_ValueChanged(Nothing, Nothing)
        gfrmLog.SetPressUnits(mbytLastUnit, 0, cintVersionTG102C)
        gfrmLog.DrawAllImages()

    End Sub


    Private Sub frmNonoView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The units are drawn before the graph so the first paint uses the current pressure unit.
        Call DrawUnits(mudtGraphDatas.bytUnit, 0)
        '描画
        Call DrawAllImages()
    End Sub

    Private Sub cmdZoomP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomP.Click

        ' Zoom in works through fixed steps. Below 30 points nothing changes; 30 goes to 10 and 50
        ' goes to 30. Otherwise a zoom factor above 1 is halved (4 becomes 2), and at factor 1 the
        ' view drops to 50 points.
        Select Case mintMaxGraphData

            Case Is < 30

            Case 30
                mintMaxGraphData = 10
                mintZoom = 1
            Case 50
                mintMaxGraphData = 30
                mintZoom = 1
            Case Else

                If mintZoom > 1 Then
                    mintMaxGraphData = cintMaxGraphData
                    mintZoom = mintZoom / 2
                Else
                    mintMaxGraphData = 50
                    mintZoom = 1
                End If
        End Select

        ' The slide step is three fifths of the visible width: 30 points give 18 and 10 points
        ' give 6. The Double result is rounded back into the Integer.
        mintSlideGraphData = mintMaxGraphData / 5 * 3
        Call mudtGraphDatas.Resize(mintMaxGraphData)
        mudtGraphDatas.intIncreaseX = mintZoom

        ' The scroll bar is reset before the value-changed handler reloads the graph buffer, and
        ' the redraw then uses the new width and factor.
        Call SetObjectScroll(False)
        'スクロールチェンジイベントによる画面反映
        Call hsbGraph_ValueChanged(Nothing, Nothing)
        Call DrawAllImages()

    End Sub

    Private Sub cmdZoomM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomM.Click

        ' Zoom out reverses the steps: below 30 goes to 30, then 50, then cintMaxGraphData. After
        ' that the factor doubles, but only while mintZoom * cintMaxGraphData is still below
        ' cintMaxLogData, checked before doubling.
        Select Case mintMaxGraphData

            Case Is < 30
                mintMaxGraphData = 30
                mintZoom = 1
            Case 30
                mintMaxGraphData = 50
                mintZoom = 1
            Case 50
                mintMaxGraphData = cintMaxGraphData
                mintZoom = 1
            Case Else

                mintMaxGraphData = cintMaxGraphData
                If mintZoom * mintMaxGraphData < cintMaxLogData Then
                    mintZoom = mintZoom * 2

                End If
        End Select
        mintSlideGraphData = mintMaxGraphData / 5 * 3
        Call mudtGraphDatas.Resize(mintMaxGraphData)
        mudtGraphDatas.intIncreaseX = mintZoom

        Call SetObjectScroll(False)
        'スクロールチェンジイベントによる画面反映
        Call hsbGraph_ValueChanged(Nothing, Nothing)
        Call DrawAllImages()

    End Sub

    Private Sub cmdZoomN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomN.Click

        ' Resets to the full graph width at factor 1, whatever the current zoom.
        mintMaxGraphData = cintMaxGraphData
        mintZoom = 1

        mintSlideGraphData = mintMaxGraphData / 5 * 3
        Call mudtGraphDatas.Resize(mintMaxGraphData)
        mudtGraphDatas.intIncreaseX = mintZoom

        Call SetObjectScroll(False)
        'スクロールチェンジイベントによる画面反映
        Call hsbGraph_ValueChanged(Nothing, Nothing)
        Call DrawAllImages()

    End Sub

    Private Sub mnuMenuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuFileOpen.Click
        Dim blnResult As Boolean
        Dim intResult As Integer

        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The prompt appears only when data is loaded. DefaultButton2 makes No the default, so
            ' pressing Enter keeps the current data.
            If mudtLogDatas.intNumber <> 0 Then
                If MsgBox("現データが廃棄されます。処理を続けますか？", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            'ファイル名保持バッファクリア
            mudtAutoSaveFileName.AllClear()
            'ログファイルを開く場合
            If UCase(Path.GetExtension(dlgOpen.FileName)) = ".NNV" Then
                blnResult = LoadLogFile(dlgOpen.FileName, mudtLogDatas, mudtFusenDatas)
            Else

                'SDカードの場合を考えて
                intResult = LoadFile_AutoSave(dlgOpen.FileName, mudtLogDatas, mudtFusenDatas)

                ' Bit 4 is the unit line 128 of a mixed-unit run: the file loads with the unit as Pa.
                If (intResult And Not 4) = 0 Then
                    blnResult = True
                Else
                    blnResult = False
                End If

            End If


            If blnResult = False Then
                Call MsgBox("エラー。開けませんでした。")
            Else
                '付箋対応部分 Ver1.2
                mnuFusenInput.Visible = True
                mnuFusenDelete.Visible = True

                'Ver ファイルバージョン
                mintVersion = &H1010001
                SetPressUnits(mudtLogDatas.bytUnit, 0, mintVersion)

                ' True here, unlike the zoom handlers, so the scroll bar is set up again for the
                ' newly loaded data.
                Call SetObjectScroll(True)

                Call hsbGraph_ValueChanged(Nothing, Nothing)
                Call DrawAllImages()
                Call MsgBox("ロード完了")
            End If
        End If

    End Sub



    Private Sub mnuMenuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuFileSave.Click
        Dim i1 As Integer
        Dim intMaxFileCount As Integer
        Dim strFileName As String
        Dim udtFusen As FusenDatas

        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            intMaxFileCount = mudtAutoSaveFileName.GetMaxFileCount()
            ' With one auto-save file or none, the memory data and memos are saved to the chosen
            ' name in a single file.
            If intMaxFileCount <= 1 Then
                'SDカードを使用していない場合
                If SaveLogFile(dlgSave.FileName, mudtLogDatas, mudtFusenDatas) = False Then
                    Call MsgBox("エラー。保存できませんでした。")
                    Exit Sub
                Else
                    Call MsgBox("セーブ完了")
                End If
            Else
                '圧力データが多く分割されている場合
                If MsgBox("取得した圧力データが多いため複数のファイルに分割され保存されます。" & vbNewLine & intMaxFileCount & "件のNNVファイルが保存されます。よろしでしょうか？", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                '古いファイルが存在し、上書きになる場合の処理
                For i1 = 0 To intMaxFileCount - 1

                    ' Part names add a 3-digit index before the extension, so "log.nnv" becomes
                    ' part files ending "log000.nnv", "log001.nnv" and so on.
                    strFileName = Path.GetDirectoryName(dlgSave.FileName) & "\\" & Path.GetFileNameWithoutExtension(dlgSave.FileName) & Format(i1, "000") & Path.GetExtension(dlgSave.FileName)

                    If File.Exists(strFileName) Then
                        frmFileSaveMsgBox.lblMessage.Text = Path.GetFileName(strFileName) & "が既に存在します。" & vbNewLine & "上書きしてもよろしいですか？"
                        ' OK stops further checks, so the remaining parts are overwritten without
                        ' asking. No cancels the whole save, and any other result moves on to the
                        ' next part.
                        Select Case frmFileSaveMsgBox.ShowDialog()
                            Case Windows.Forms.DialogResult.OK
                                Exit For
                            Case Windows.Forms.DialogResult.No
                                Exit Sub
                        End Select

                    End If
                Next


                'ファイルが古いデータを使用せず、メモリ上のデータを使用する場合
                'こちらの情報を優先するため
                mudtTempLogDatas.ClearPressData()
                ' The in-memory log is kept in mudtTempLogDatas because the loop below loads each
                ' part into mudtLogDatas.
                mudtTempLogDatas = mudtLogDatas.Clone

                ' Each part is loaded with a fresh memo set, so each saved file carries its own
                ' part's memos.
                udtFusen = New FusenDatas(cintMaxFusenData)

                For i1 = 0 To intMaxFileCount - 1

                    strFileName = Path.GetDirectoryName(dlgSave.FileName) & "\\" & Path.GetFileNameWithoutExtension(dlgSave.FileName) & Format(i1, "000") & Path.GetExtension(dlgSave.FileName)

                    'ファイルから読み込み
                    LoadFile_AutoSave(mudtAutoSaveFileName.GetFileName(i1), mudtLogDatas, udtFusen)

                    If SaveLogFile(strFileName, mudtLogDatas, udtFusen) = False Then

                        Call MsgBox("エラー。保存できませんでした。")
                        Exit For

                    End If
                Next


                ' Restores the data that was on screen before the parts were loaded.
                mudtLogDatas = mudtTempLogDatas.Clone

                ' i1 equals intMaxFileCount only when the loop ran to the end. Exit For after a
                ' failed save leaves it smaller, so "セーブ完了" is not shown. With 3 parts, a full run
                ' ends with i1 = 3.
                If i1 = intMaxFileCount Then
                    Call MsgBox("セーブ完了")
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Exports the log with WriteLogFile. Unlike the save handler, split data goes into one file:
    ''' the first part opens it with Output and later parts use Append.
    ''' </summary>
    Private Sub mnuMenuFileWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuFileWrite.Click
        Dim i1 As Integer
        Dim intMaxFileCount As Integer
        Dim udtFusen As FusenDatas
        Dim udtMode As OpenMode

        If dlgWrite.ShowDialog = Windows.Forms.DialogResult.OK Then
            intMaxFileCount = mudtAutoSaveFileName.GetMaxFileCount()
            If intMaxFileCount <= 1 Then
                'SDカードを使用していない場合
                If WriteLogFile(dlgWrite.FileName, mudtLogDatas, mudtFusenDatas, OpenMode.Output) = False Then
                    Call MsgBox("エラー。保存できませんでした。")
                Else
                    Call MsgBox("保存完了")
                End If

            Else
                '圧力データが多く分割されている場合

                'ファイルが古いデータを使用せず、メモリ上のデータを使用する場合
                'こちらの情報を優先するため
                mudtTempLogDatas.ClearPressData()
                ' As when saving, the displayed data is set aside and restored after the per-part
                ' loads.
                mudtTempLogDatas = mudtLogDatas.Clone
                udtFusen = New FusenDatas(cintMaxFusenData)

                udtMode = OpenMode.Output

                For i1 = 0 To intMaxFileCount - 1

                    'ファイルから読み込み
                    LoadFile_AutoSave(mudtAutoSaveFileName.GetFileName(i1), mudtLogDatas, udtFusen)
                    If WriteLogFile(dlgWrite.FileName, mudtLogDatas, mudtFusenDatas, udtMode) = False Then

                        Call MsgBox("エラー。保存できませんでした。")
                        Exit For

                    End If
                    ' After the first part is written, the mode switches to Append so later parts
                    ' add to the same file.
                    udtMode = OpenMode.Append
                Next

                mudtLogDatas = mudtTempLogDatas.Clone


                ' The completion message appears only if every part was written, by the same
                ' loop-counter test as in the save handler.
                If i1 = intMaxFileCount Then
                    Call MsgBox("保存完了")
                End If
            End If
        End If
    End Sub

    Private Sub mnuMenuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuFileExit.Click
        ' Menu items reuse the button handlers, so menu and button behave the same.
        Call Me.cmdClose_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuMenuViewWide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuViewWide.Click
        '拡大表示
        Call Me.cmdZoomP_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuMenuViewNarrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuViewNarrow.Click
        '縮小表示
        Call Me.cmdZoomM_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuMenuViewNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuViewNormal.Click
        '標準表示
        Call Me.cmdZoomN_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuMenuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuHelpAbout.Click
        'すべてのポートのVersionを表示
        Dim i1 As Integer
        Dim strResult As String
        Dim strVer As String

        strResult = Application.ProductName & vbNewLine & "Ver " & Application.ProductVersion & vbNewLine & "(c)2007-2009 " & Application.CompanyName & vbNewLine
        For i1 = 0 To 3
            ' Ports with gaintGraphEnabled 0 are listed as NO USE and not contacted.
            If gaintGraphEnabled(i1) = 0 Then
                strResult = strResult & vbNewLine & "機器No." & i1 + 1 & " : " & "NO USE"
            Else
                '初期化
                InitialComm(i1)
                'コマンド送信
                strVer = SendCommandSingle(i1, "VER")

                'クローズ
                If mtmrTimer.Enabled = False Then
                    CloseComm(i1)
                End If

                ' Cleans the reply by removing CR and LF, the "VER " prefix, and turning "v" into
                ' "Ver". For example "VER v1.2" plus CR LF becomes "Ver1.2". An empty result is
                ' shown as Unknown.
                strVer = strVer.Replace(Chr(&HD), "")
                strVer = strVer.Replace(Chr(&HA), "")
                strVer = strVer.Replace("VER ", "")
                strVer = strVer.Replace("v", "Ver")
                If Len(strVer) > 0 Then
                    strResult = strResult & vbNewLine & "機器No." & i1 + 1 & " : " & strVer
                Else
                    strResult = strResult & vbNewLine & "機器No." & i1 + 1 & " : " & "Unknown"
                End If
            End If

        Next

        Call MsgBox(strResult)

    End Sub

    Private Sub cmdViewMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode.Click

        ' The pressure frame is hidden while the layout changes and shown again after the redraw.
        fraPress.Visible = False

        ' Normal mode cycles through four view modes (3 goes back to 0). Log mode cycles through
        ' only two.
        If mblnLogMode = False Then


            mintViewMode = (mintViewMode + 1) Mod 4


        Else

            mintViewMode = (mintViewMode + 1) Mod 2

        End If

        Call SetObjectView()
        Call DrawAllImages()

        fraPress.Visible = True
    End Sub

    Private Sub mnuMenuViewChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuViewChange.Click

        Call cmdViewMode_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuMenuViewSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuViewSP.Click

        Call cmdSetPoint_Click(Nothing, Nothing)
    End Sub


    Private Sub mnuFusenInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFusenInput.Click
        Dim dblTempY As Double

        Dim strTempMsg As String

        Dim intTempColor As Integer


        Dim strFileName As String

        strTempMsg = Nothing

        intTempColor = 0
        dblTempY = 0

        ' When the memo store is full, no new memo can be entered, even to edit an existing point.
        If mudtFusenDatas.IsFull = True Then
            Call MsgBox("付箋メモの登録最大サイズを超えていますのでメモは登録できません。")
            Exit Sub
        End If


        frmFusen.Text = "メモ入力（POINT=" & frmFusen.intPoint & ")"
        frmFusen.TextMemo.Text = ""

        ' An existing memo at the point fills the dialog with its text and stored ARGB colour, so
        ' the user edits it instead of starting blank.
        If mudtFusenDatas.GetMemo(frmFusen.intPoint, strTempMsg, intTempColor, dblTempY) = True Then
            frmFusen.TextMemo.Text = strTempMsg
            frmFusen.TextMemo.ForeColor = Color.FromArgb(intTempColor)
        End If

        If frmFusen.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The memo is written to the auto-save file holding this point. If no file name is
            ' found for the point, the current gstrAutoSaveFileName is used.
            strFileName = mudtAutoSaveFileName.GetPointToFileName(frmFusen.intPoint)
            If strFileName = "" Then
                'データが存在する場合
                strFileName = gstrAutoSaveFileName
            End If

            ' Clearing the text deletes the memo, using action code 2 for the auto-save file.
            ' Non-empty text stores it with action code 1, along with the pressure position and
            ' colour.
            If frmFusen.TextMemo.Text.Length = 0 Then
                mudtFusenDatas.DelMemo(frmFusen.intPoint)

                SaveFile_AutoSave_AddFusen(strFileName, 2, frmFusen.intPoint, "", 0, 0)

            Else
                mudtFusenDatas.SetMemo(frmFusen.intPoint, frmFusen.TextMemo.Text, frmFusen.dblYPoint, frmFusen.TextMemo.ForeColor.ToArgb)

                SaveFile_AutoSave_AddFusen(strFileName, 1, frmFusen.intPoint, frmFusen.TextMemo.Text, frmFusen.dblYPoint, frmFusen.TextMemo.ForeColor.ToArgb)

            End If

            Call DrawAllImages()

        End If
    End Sub

    Private Sub mnuFusenDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFusenDelete.Click
        Dim strFileName As String

        ' Deletes the memo at the point last hovered over, both in memory and in the matching
        ' auto-save file, without asking for confirmation.
        mudtFusenDatas.DelMemo(frmFusen.intPoint)


        strFileName = mudtAutoSaveFileName.GetPointToFileName(frmFusen.intPoint)
        If strFileName = "" Then
            'データが存在する場合
            strFileName = gstrAutoSaveFileName
        End If

        SaveFile_AutoSave_AddFusen(strFileName, 2, frmFusen.intPoint, "", 0, 0)

        Call DrawAllImages()

    End Sub
End Class
