' Draws the pressure trend, memo markers and attack/release reference lines for up to four devices
' onto bitmaps shown in picGraph and picBG, and runs the serial traffic that feeds those graphs.
' DrawAllImages is the full redraw: it paints graduation on a fresh background bitmap, then layers
' DrawLines, DrawARPoint, DrawGraph and DrawFusen on a fresh graph bitmap before swapping both in
' and disposing the old images. DrawAddData extends the current picGraph image by one segment
' instead of repainting. GetPressData polls every enabled device with GET, parses the replies into
' mastrLastPress and maintLastStatus, appends them to mudtLogDatas, keeps the scrollbar aligned
' and writes the auto-save files. The drawing methods share mudtGraphDatas and the maapenNono
' pens, indexed by device and by pen kind (0 plain, 1 for status &H20, 2 for status &H40), and
' most drawing methods do nothing while the form is minimized.
Partial Public Class frmNonoView
	Inherits Form

	'==========================================================
	'　グラフ描画用のプライベートメソッド
	'==========================================================
	''' <summary>グラフを描画する</summary>
	''' <param name="imgBitMap">描画する元のイメージ</param>
	Private Sub DrawGraph(ByRef imgBitMap As Image)
		Dim intX As Integer 'LOOP回数
		Dim intNo As Integer 'LOOP回数
		' In the loop below, intPrevX/Y/Status hold the point just read and intLastX/Y/Status hold
		' the one before it, so each pass draws a segment from Last to Prev.
		Dim intPrevX As Integer 'IndexのX座標戻り値
		Dim intPrevY As Integer 'IndexのY座標戻り値
		Dim intLastX As Integer '一つ前のX座標
		Dim intLastY As Integer '一つ前のY座標
		Dim intLastStatus As Integer '最後に取得したステータスコードの保存用
		Dim intPrevStatus As Integer '該当ページの一つ前に取得したステータスコードの保存用
		Dim objGraphics As Graphics 'グラフィックス

		' 最小化されている場合は描画しない
		If Me.WindowState = FormWindowState.Minimized Then
			Return
		End If

		' When Nothing is passed, a blank bitmap sized to picGraph is created, and because the
		' parameter is ByRef the caller's variable receives it.
		If IsNothing(imgBitMap) = True Then
			imgBitMap = New Bitmap(picGraph.Width, picGraph.Height)
		End If

		objGraphics = Graphics.FromImage(imgBitMap)

		' 現在の画像にグラフを描画する
		For intNo = 0 To 3 'グラフの本数分ループ
			' With no samples, none of the four lines is drawn.
			If mudtGraphDatas.intNumber > 0 Then
				' A pressure of exactly 0 counts as a missing sample: its coordinates become
				' Integer.MinValue, so no segment is drawn to or from it and the line shows a gap.
				If mudtGraphDatas.GetPressDouble(intNo, 0) <> 0 Then '最初のステータスコードにより座標とステータスコードを設定
					intPrevX = 0
					intPrevY = PressToYPoint(mudtGraphDatas.GetPressDouble(intNo, 0))
					intPrevStatus = mudtGraphDatas.GetStatus(intNo, 0)
				Else
					intPrevX = Integer.MinValue
					intPrevY = Integer.MinValue
					intPrevStatus = cintInvalidStatus
				End If

				For intX = 1 To mudtGraphDatas.intNumber '2個目からループ
					intLastX = intPrevX
					intLastY = intPrevY
					intLastStatus = intPrevStatus
					If mudtGraphDatas.GetPressDouble(intNo, intX) <> 0 Then '2個目のステータスコードにより座標とステータスコードを設定
						' X is spread evenly across the picture box; for example, with Width 600
						' and mintMaxGraphData 300, sample 150 lands at 600 / 300 * 150 = 300.
						intPrevX = CInt((picGraph.Width / mintMaxGraphData) * intX)
						intPrevY = PressToYPoint(mudtGraphDatas.GetPressDouble(intNo, intX))
						intPrevStatus = mudtGraphDatas.GetStatus(intNo, intX)
					Else
						intPrevX = Integer.MinValue
						intPrevY = Integer.MinValue
						intPrevStatus = cintInvalidStatus
					End If

					'座標値がうまく取れてる場合は直線を引く
					If intLastX <> Integer.MinValue AndAlso _
					   intLastY <> Integer.MinValue AndAlso _
					   intPrevX <> Integer.MinValue AndAlso _
					   intPrevY <> Integer.MinValue Then
						' A segment takes the flagged pen if either endpoint has the flag. The
						' &H40 (degas) bit takes priority over the &H20 (tough mode) bit.
						If (intPrevStatus <> cintInvalidStatus AndAlso (intPrevStatus And &H40) <> 0) OrElse (intLastStatus <> cintInvalidStatus AndAlso (intLastStatus And &H40) <> 0) Then
							objGraphics.DrawLine(maapenNono(intNo, 2), intLastX, intLastY, intPrevX, intPrevY)
						ElseIf (intPrevStatus <> cintInvalidStatus AndAlso (intPrevStatus And &H20) <> 0) OrElse (intLastStatus <> cintInvalidStatus AndAlso (intLastStatus And &H20) <> 0) Then
							objGraphics.DrawLine(maapenNono(intNo, 1), intLastX, intLastY, intPrevX, intPrevY)
						Else
							' The plain pen is used when neither endpoint carries either flag; an
							' endpoint with cintInvalidStatus never counts as flagged.
							objGraphics.DrawLine(maapenNono(intNo, 0), intLastX, intLastY, intPrevX, intPrevY)
						End If
					End If

				Next 'x
			End If
		Next intNo
		objGraphics.Dispose()

	End Sub

	''' <summary>フセンを描画する</summary>
	''' <param name="imgBitMap">描画する元のイメージ</param>
	Private Sub DrawFusen(ByRef imgBitMap As Image)

		Dim objFont As Font
		Dim blnFound As Boolean
		Dim objGraphics As Graphics
		Dim intGraphPoint As Integer
		Dim intPrevGraphPoint As Integer
		Dim intLoop As Integer
		Dim intFindLoop As Integer
		Dim aintSaveMemoPoints() As Integer
		Dim objSolidBrush As SolidBrush
		Dim dblSaveMemoPress As Double
		Dim intSaveMemoFontColor As Integer
		Dim strSaveMemoMessage As String
		Dim intSaveMemoNumber As Integer
		Dim intSaveMemoPoint As Integer
		Dim objSaveMemoColor As Color

		' Without a memo store nothing is drawn, not even the markers.
		If IsNothing(mudtFusenDatas) Then
			Return
		End If

		If Me.WindowState = FormWindowState.Minimized Then
			Return
		End If

		If IsNothing(imgBitMap) = True Then
			imgBitMap = New Bitmap(picGraph.Width, picGraph.Height)
		End If

		objGraphics = Graphics.FromImage(imgBitMap)

		objFont = New Font("MS UI Gothic", 10)

		objSolidBrush = New SolidBrush(Color.Red)

		' Each graph column covers intIncreaseX log indices starting at intStartX; for example,
		' with intStartX 100 and intIncreaseX 10, column 1 covers indices 100 to 109 and column 2
		' covers 110 to 119.
		intGraphPoint = mudtGraphDatas.intStartX
		For intLoop = 1 To cintMaxGraphData
			intPrevGraphPoint = intGraphPoint

			intGraphPoint = intLoop * mudtGraphDatas.intIncreaseX + mudtGraphDatas.intStartX

			' The count of memos whose positions fall in the column's index range decides whether
			' a marker and texts are drawn for that column.
			intSaveMemoNumber = mudtFusenDatas.IsSaveMemoCount(intPrevGraphPoint, intGraphPoint - 1)

			If intSaveMemoNumber <> 0 Then

				' A green marker is drawn at the column's left edge along the bottom of the graph,
				' shifted 7 pixels left.
				objGraphics.DrawString("▼", objFont,
									   Brushes.DarkGreen,
									   CInt(picGraph.Width / mintMaxGraphData * (intLoop - 1)) - 7,
									   picGraph.Height - 10)

				' The array is sized to the count, and the last valid index is passed so that
				' GetSaveMemoPoints fills exactly these slots with memo positions.
				ReDim aintSaveMemoPoints(intSaveMemoNumber - 1)
				mudtFusenDatas.GetSaveMemoPoints(intPrevGraphPoint, intGraphPoint - 1, aintSaveMemoPoints, intSaveMemoNumber - 1)


				For intFindLoop = 0 To intSaveMemoNumber - 1

					' The outputs are reset before each lookup so that a memo not found carries no
					' text, color or pressure over from the previous one.
					strSaveMemoMessage = Nothing
					intSaveMemoFontColor = 0
					dblSaveMemoPress = 0
					blnFound = mudtFusenDatas.GetMemo(aintSaveMemoPoints(intFindLoop), strSaveMemoMessage, intSaveMemoFontColor, dblSaveMemoPress)

					If blnFound Then
						' The text's vertical position comes from the memo's stored pressure;
						' Integer.MinValue from PressToYPoint skips the memo, and -1 also
						' suppresses the text even though the brush color is still updated.
						intSaveMemoPoint = PressToYPoint(dblSaveMemoPress)

						If intSaveMemoPoint = Integer.MinValue Then
							Continue For
						End If
						' The memo's font color is an ARGB value.
						objSolidBrush.Color = System.Drawing.Color.FromArgb(intSaveMemoFontColor)
						If intSaveMemoPoint <> -1 Then


							objGraphics.DrawString(strSaveMemoMessage, objFont, objSolidBrush, CInt(picGraph.Width / mintMaxGraphData * (intLoop - 1)), CType(intSaveMemoPoint, Single))

						End If
					End If

				Next

			End If

		Next
		' The brush and font are created once per call and reused for every memo, so they are
		' disposed only after the loop.
		objSolidBrush.Dispose()
		objFont.Dispose()


		objGraphics.Dispose()
	End Sub

	''' <summary>ＡＲポイントを描画する</summary>
	''' <param name="imgBitMap">描画する元のイメージ</param>
	Private Sub DrawARPoint(ByRef imgBitMap As Image)

		Dim objGraphics As Graphics
		Dim intNo As Integer 'GraphNoのLOOP用
		Dim objPen As Pen
		Dim udtPrevPoint As Point, udtPoint As Point

		' 最小化されている場合は描画しない
		If Me.WindowState = FormWindowState.Minimized Then
			Return
		End If

		If IsNothing(imgBitMap) = True Then
			imgBitMap = New Bitmap(picGraph.Width, picGraph.Height)
		End If

		objGraphics = Graphics.FromImage(imgBitMap)


		' For each device, up to three attack/release level pairs (indices 0, 1 and 2) are drawn
		' as full-width horizontal lines, styled dash, dot and dash-dot in turn; a level of 0
		' draws nothing.
		For intNo = 0 To 3

			' Changing DashStyle on a clone leaves the shared maapenNono pen that DrawGraph uses
			' unchanged, and each clone is disposed before the next is made.
			objPen = DirectCast(maapenNono(intNo, 0).Clone, Pen)
			objPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

			'ATACK ***************************************************************

			If mudtGraphDatas.GetAtackPointDouble(intNo, 0) <> 0 Then
				udtPrevPoint.X = 0
				udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetAtackPointDouble(intNo, 0))
				udtPoint.X = picGraph.Width
				udtPoint.Y = PressToYPoint(mudtGraphDatas.GetAtackPointDouble(intNo, 0))
				objGraphics.DrawLine(objPen, udtPrevPoint, udtPoint)
			End If

			'RELEASE  ************************************************************
			If mudtGraphDatas.GetReleasePointDouble(intNo, 0) <> 0 Then
				udtPrevPoint.X = 0
				udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetReleasePointDouble(intNo, 0))
				udtPoint.X = picGraph.Width
				udtPoint.Y = PressToYPoint(mudtGraphDatas.GetReleasePointDouble(intNo, 0))
				objGraphics.DrawLine(objPen, udtPrevPoint, udtPoint)
			End If

			objPen.Dispose()
			objPen = DirectCast(maapenNono(intNo, 0).Clone, Pen)
			objPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

			'ATACK ***************************************************************

			If mudtGraphDatas.GetAtackPointDouble(intNo, 1) <> 0 Then
				udtPrevPoint.X = 0
				udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetAtackPointDouble(intNo, 1))
				udtPoint.X = picGraph.Width
				udtPoint.Y = PressToYPoint(mudtGraphDatas.GetAtackPointDouble(intNo, 1))
				objGraphics.DrawLine(objPen, udtPrevPoint, udtPoint)
			End If

			'RELEASE  ************************************************************
			If mudtGraphDatas.GetReleasePointDouble(intNo, 1) <> 0 Then
				udtPrevPoint.X = 0
				udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetReleasePointDouble(intNo, 1))
				udtPoint.X = picGraph.Width
				udtPoint.Y = PressToYPoint(mudtGraphDatas.GetReleasePointDouble(intNo, 1))
				objGraphics.DrawLine(objPen, udtPrevPoint, udtPoint)
			End If

			objPen.Dispose()
			objPen = DirectCast(maapenNono(intNo, 0).Clone, Pen)
			objPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

			'ATACK ***************************************************************
			If mudtGraphDatas.GetAtackPointDouble(intNo, 2) <> 0 Then
				udtPrevPoint.X = 0
				udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetAtackPointDouble(intNo, 2))
				udtPoint.X = picGraph.Width
				udtPoint.Y = PressToYPoint(mudtGraphDatas.GetAtackPointDouble(intNo, 2))
				objGraphics.DrawLine(objPen, udtPrevPoint, udtPoint)
			End If

			'RELEASE  ************************************************************
			If mudtGraphDatas.GetReleasePointDouble(intNo, 2) <> 0 Then
				udtPrevPoint.X = 0
				udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetReleasePointDouble(intNo, 2))
				udtPoint.X = picGraph.Width
				udtPoint.Y = PressToYPoint(mudtGraphDatas.GetReleasePointDouble(intNo, 2))
				objGraphics.DrawLine(objPen, udtPrevPoint, udtPoint)
			End If

			objPen.Dispose()

		Next intNo

		objGraphics.Dispose()

	End Sub

	''' <summary>生成した全てのグラフィックスオブジェクトを廃棄する</summary>
	Private Sub DeleteAllImages()

		Dim objBitmap As Image

		' 最小化されている場合は描画しない
		If Me.WindowState = FormWindowState.Minimized Then
			Return
		End If

		' Each PictureBox gets its new empty bitmap before the old one is disposed, so the control
		' is not left pointing at a disposed image.
		objBitmap = picGraph.Image
		picGraph.Image = New Bitmap(picGraph.Width, picGraph.Height)
		If IsNothing(objBitmap) = False Then
			objBitmap.Dispose()
		End If

		objBitmap = picBG.Image
		picBG.Image = New Bitmap(picBG.Width, picBG.Height)
		If IsNothing(objBitmap) = False Then
			objBitmap.Dispose()
		End If

	End Sub

	''' <summary>すべてのグラフィックスを生成し、描画する</summary>
	Private Sub DrawAllImages()

		Dim objOldBitmap As Image
		Dim objNewBitmap As Image

		' 最小化されている場合は描画しない
		If Me.WindowState = FormWindowState.Minimized Then
			Return
		End If

		' Unit labels follow the unit stored with the graph data, not the unit last read from a
		' device.
		DrawUnits(mudtGraphDatas.bytUnit, 0)

		objOldBitmap = picBG.Image
		objNewBitmap = New Bitmap(picBG.Width, picBG.Height)
		' Graduation goes on the background picture box, separate from the graph layers, which
		' lets DrawAddData add segments without repainting the scale.
		DrawGraduation(objNewBitmap, 0, 0, 0, 0)
		picBG.Image = objNewBitmap
		If IsNothing(objOldBitmap) = False Then
			objOldBitmap.Dispose()
		End If

		objOldBitmap = picGraph.Image
		objNewBitmap = New Bitmap(picGraph.Width, picGraph.Height)
		' Layer order matters because later calls paint over earlier ones: reference lines first,
		' then the pressure traces, then the memo texts on top.
		DrawLines(objNewBitmap)
		DrawARPoint(objNewBitmap)
		DrawGraph(objNewBitmap)
		DrawFusen(objNewBitmap)
		picGraph.Image = objNewBitmap
		If IsNothing(objOldBitmap) = False Then
			objOldBitmap.Dispose()
		End If

		'ここで画面に反映させる
		picGraph.Refresh()
		picBG.Refresh()

	End Sub

	''' <summary>グラフに追加する</summary>
	''' <param name="intIndex">追加するインデックスNo</param>
	Private Sub DrawAddData(Optional ByVal intIndex As Integer = -1)

		Dim intNo As Integer 'LOOP回数
		Dim intLastStatus As Integer '該当ページの一つ前に取得したステータスコードの保存用
		Dim intPrevStatus As Integer '該当ページの一つ前に取得したステータスコードの保存用
		Dim objGraphics As Graphics 'グラフィックス
		Dim udtPrevPoint As Point
		Dim udtPoint As Point

		' 最小化されている場合は描画しない
		If Me.WindowState = FormWindowState.Minimized Then
			Return
		End If

		' The default of -1 selects the newest sample, index intNumber - 1.
		If intIndex < 0 Then
			intIndex = mudtGraphDatas.intNumber - 1
		End If

		' インデックスがデータ部分でない場合
		If intIndex <= 0 Then
			Return
		End If

		' This draws straight onto the current picGraph image, so an image must already be there,
		' as DrawAllImages or DeleteAllImages leave it.
		objGraphics = Graphics.FromImage(picGraph.Image)

		' 現在の画像にグラフを描画する
		For intNo = 0 To 3
			If mudtGraphDatas.intNumber > intIndex Then
				' The same rules as DrawGraph apply to the single segment from intIndex - 1 to
				' intIndex; the status variable names are swapped relative to DrawGraph, but the
				' pen choice checks both ends alike, so the result matches.
				If mudtGraphDatas.GetPressDouble(intNo, intIndex - 1) <> 0 Then
					udtPrevPoint.X = CInt((picGraph.Width / mintMaxGraphData) * (intIndex - 1))
					udtPrevPoint.Y = PressToYPoint(mudtGraphDatas.GetPressDouble(intNo, intIndex - 1))
					intPrevStatus = mudtGraphDatas.GetStatus(intNo, intIndex - 1)
				Else
					udtPrevPoint.X = Integer.MinValue
					udtPrevPoint.Y = Integer.MinValue
					intPrevStatus = cintInvalidStatus
				End If

				If mudtGraphDatas.GetPressDouble(intNo, intIndex) <> 0 Then
					udtPoint.X = CInt((picGraph.Width / mintMaxGraphData) * intIndex)
					udtPoint.Y = PressToYPoint(mudtGraphDatas.GetPressDouble(intNo, intIndex))
					intLastStatus = mudtGraphDatas.GetStatus(intNo, intIndex)
				Else
					udtPoint.X = Integer.MinValue
					udtPoint.Y = Integer.MinValue
					intLastStatus = cintInvalidStatus
				End If

				'座標値がうまく取れてる場合は直線を引く
				If udtPrevPoint.X <> Integer.MinValue AndAlso _
				   udtPrevPoint.Y <> Integer.MinValue AndAlso _
				   udtPoint.X <> Integer.MinValue AndAlso _
				   udtPoint.Y <> Integer.MinValue Then
					If (intPrevStatus <> cintInvalidStatus AndAlso (intPrevStatus And &H40) <> 0) OrElse (intLastStatus <> cintInvalidStatus AndAlso (intLastStatus And &H40) <> 0) Then
						objGraphics.DrawLine(maapenNono(intNo, 2), udtPrevPoint.X, udtPrevPoint.Y, udtPoint.X, udtPoint.Y)
					ElseIf (intPrevStatus <> cintInvalidStatus AndAlso (intPrevStatus And &H20) <> 0) OrElse (intLastStatus <> cintInvalidStatus AndAlso (intLastStatus And &H20) <> 0) Then
						objGraphics.DrawLine(maapenNono(intNo, 1), udtPrevPoint.X, udtPrevPoint.Y, udtPoint.X, udtPoint.Y)
					Else
						objGraphics.DrawLine(maapenNono(intNo, 0), udtPrevPoint.X, udtPrevPoint.Y, udtPoint.X, udtPoint.Y)
					End If
				End If
			End If
		Next intNo

		objGraphics.Dispose()

		picGraph.Refresh()

	End Sub

	'==================================================================================
	'　アナログメータ
	'==================================================================================
	''' <summary>アナログメータを描画所する</summary>
	''' <param name="blnInitialize">初期化を行うかのフラグ</param>
	Private Sub DrawAnalogMeter(Optional ByVal blnInitialize As Boolean = False)

		Dim strValue As String
		Dim dblValue As Double
		Dim astrExp() As String
		Dim strExp As String
		Dim intNo As Integer

		' Each meter's needle shows the mantissa and its label shows the exponent; with
		' blnInitialize, an invalid status or a non-numeric pressure, the needle is set to 1 and
		' the label to "---".
		For intNo = 0 To 3

			strExp = "---"
			dblValue = 1

			If blnInitialize = False Then
				If maintLastStatus(intNo) <> cintInvalidStatus Then
					If IsNumeric(mastrLastPress(intNo)) Then
						' For example, 0.000123 formats as "1.23E-04", which splits into needle
						' value 1.23 and label "-04".
						strValue = Format(CDbl(mastrLastPress(intNo)), "0.00E+00")

						astrExp = Split(strValue, "E")
						If UBound(astrExp) = 1 Then
							If IsNumeric(astrExp(0)) Then
								dblValue = CDbl(astrExp(0))
								strExp = astrExp(1)
							End If
						End If
					End If
				End If
			End If
			malblMeterExp(intNo).Text = strExp
			mamtrTiyoAnalogMeter(intNo).Value = dblValue
		Next intNo

	End Sub

	''' <summary>測定単位の設定する</summary>
	''' <param name="bytYUnit">Unit</param>
	''' <param name="bytXUnit">Unit</param>
	''' <param name="intVersion">Version</param>
	Private Sub SetPressUnits(Optional ByRef bytYUnit As Byte = 0, Optional ByRef bytXUnit As Byte = 0, Optional ByVal intVersion As Integer = cintVersionTG100)

		' mblnNoDrawFlag stays True while the lists are rebuilt and their selections set, and is
		' cleared just before the single redraw at the end.
		mblnNoDrawFlag = True

		' The lists hold decade exponents: the maximum list runs from +5 to -9, the minimum list
		' from +4 to -10, and the combined list from +5 to -10.
		cboMaxY.Items.Clear()
		cboMinY.Items.Clear()
		cboAllY.Items.Clear()

		cboMaxY.Items.Add("+5")
		cboMaxY.Items.Add("+4")
		cboMaxY.Items.Add("+3")
		cboMaxY.Items.Add("+2")
		cboMaxY.Items.Add("+1")
		cboMaxY.Items.Add("00")
		cboMaxY.Items.Add("-1")
		cboMaxY.Items.Add("-2")
		cboMaxY.Items.Add("-3")
		cboMaxY.Items.Add("-4")
		cboMaxY.Items.Add("-5")
		cboMaxY.Items.Add("-6")
		cboMaxY.Items.Add("-7")
		cboMaxY.Items.Add("-8")
		cboMaxY.Items.Add("-9")

		cboMinY.Items.Add("+4")
		cboMinY.Items.Add("+3")
		cboMinY.Items.Add("+2")
		cboMinY.Items.Add("+1")
		cboMinY.Items.Add("00")
		cboMinY.Items.Add("-1")
		cboMinY.Items.Add("-2")
		cboMinY.Items.Add("-3")
		cboMinY.Items.Add("-4")
		cboMinY.Items.Add("-5")
		cboMinY.Items.Add("-6")
		cboMinY.Items.Add("-7")
		cboMinY.Items.Add("-8")
		cboMinY.Items.Add("-9")
		cboMinY.Items.Add("-10")

		cboAllY.Items.Add("+5")
		cboAllY.Items.Add("+4")
		cboAllY.Items.Add("+3")
		cboAllY.Items.Add("+2")
		cboAllY.Items.Add("+1")
		cboAllY.Items.Add("00")
		cboAllY.Items.Add("-1")
		cboAllY.Items.Add("-2")
		cboAllY.Items.Add("-3")
		cboAllY.Items.Add("-4")
		cboAllY.Items.Add("-5")
		cboAllY.Items.Add("-6")
		cboAllY.Items.Add("-7")
		cboAllY.Items.Add("-8")
		cboAllY.Items.Add("-9")
		cboAllY.Items.Add("-10")


		' The defaults select the widest range, top "+5" and bottom "-10", so CInt gives
		' mintGraphMaxY 5 and mintGraphMinY -10.
		cboMaxY.SelectedIndex = 0
		cboMinY.SelectedIndex = cboMinY.Items.Count - 1

		mintGraphMaxY = CInt(cboMaxY.Text)
		mintGraphMinY = CInt(cboMinY.Text)


		mblnNoDrawFlag = False

		DrawUnits(bytYUnit, bytXUnit)

		DrawAllImages()

	End Sub

	''' <summary>ポートを開く</summary>
	''' <param name="intPortNo">オープンする機器No</param>
	Private Sub InitialComm(Optional ByVal intPortNo As Integer = -1)

		Dim intLoop As Integer
		Dim intCnt As Integer
		Dim strReply As String

		' A negative intPortNo opens every enabled device; otherwise only the matching device is
		' handled.
		For intLoop = 0 To 3
			' With Resume Next at PART_ERR, a failing step such as Open continues at the following
			' statement instead of leaving the loop.
			On Error GoTo PART_ERR
			If gaintGraphEnabled(intLoop) = 0 Then
				GoTo NextLoop
			End If

			If intPortNo >= 0 And intPortNo <> intLoop Then
				GoTo NextLoop
			End If

			If mamscPort(intLoop).IsOpen = False Then

				' VER用の設定で open を試みる
				For intCnt = 0 To 2
					With mamscPort(intLoop)
						.BaudRate = Rate(intLoop)
						.Open()
					End With

					'通信状態チェック
					strReply = SendCommandSingle(intLoop, "VER")

					' An empty VER reply is taken as a wrong baud rate, so the port is closed and
					' the rate cycles 9600 → 19200 → 38400 → 9600. Starting at 9600, the three
					' attempts try 9600, 19200 and 38400, and if all fail the port stays closed
					' with Rate back at 9600.
					If strReply.Length = 0 Then
						mamscPort(intLoop).Close()
						If Rate(intLoop) = 38400 Then
							Rate(intLoop) = 9600
						Else
							Rate(intLoop) = Rate(intLoop) * 2
						End If
					Else
						Exit For
					End If

				Next intCnt

			End If

			' The normal path jumps over the error handler to the next device.
			GoTo NextLoop
PART_ERR:
			Resume Next
NextLoop:
		Next
		On Error GoTo 0 'ｴﾗｰ処理解除
	End Sub

	Private Sub DebugComm()

	End Sub

	''' <summary>通信ポートを変更する</summary>
	''' <param name="intNo">変更する機器No</param>
	''' <param name="strCommPort">使用するポート</param>
	Public Sub ChangeCommPort(ByVal intNo As Integer, ByVal strCommPort As String)

		If intNo < 0 Or intNo >= cintMaxGraphNo Then
			Exit Sub
		End If
		' An open port is closed, renamed and reopened, while a closed port is only renamed;
		' SerialPort allows PortName to change only while the port is closed.
		Dim blnIsOpened As Boolean = Me.mamscPort(intNo).IsOpen

		If blnIsOpened Then
			mamscPort(intNo).Close()
		End If

		'ポート番号の変更
		mamscPort(intNo).PortName = strCommPort

		If blnIsOpened Then
			On Error GoTo PART_ERR
			mamscPort(intNo).Open()

		End If
		Exit Sub

PART_ERR:
		' The message numbers devices from 1 while intNo counts from 0.
		Call MsgBox("ポートのオープンに失敗しました。機器No=" & (intNo + 1) & " / 使用ポート=" & strCommPort)

	End Sub

	''' <summary>通信ポートを閉じる</summary>
	''' <param name="intPortNo">閉じる機器No</param>
	Private Sub CloseComm(Optional ByVal intPortNo As Integer = -1)

		Dim intLoop As Integer

		For intLoop = 0 To 3
			' An error while closing one port jumps to NextLoop so the remaining devices are still
			' visited.
			On Error GoTo NextLoop
			If (intPortNo < 0) Or (intPortNo = intLoop) Then
				If (mamscPort(intLoop).IsOpen = True) Then
					mamscPort(intLoop).Close()
				End If
			End If
NextLoop:
		Next
	End Sub

	''' <summary>製品にコマンドを送る（すべて）</summary>
	''' <param name="strCommand">送るコマンドの文字列</param>
	''' <returns>製品からの戻り文字列の配列</returns>
	Private Function SendCommandAll(ByVal strCommand As String) As String()
		Dim intLoop As Integer
		Dim astrReply(3) As String

		' Errors such as a ReadLine timeout are skipped; an enabled device's slot then stays ""
		' and a disabled device's slot stays Nothing.
		On Error Resume Next
		For intLoop = 0 To 3
			If gaintGraphEnabled(intLoop) = 0 Then
				Continue For
			End If
			'Rx buffer clear
			astrReply(intLoop) = ""
			' The command is written to every enabled device before any reply is read, so the
			' devices can answer concurrently instead of one round trip at a time.
			mamscPort(intLoop).DiscardInBuffer()
			mamscPort(intLoop).WriteLine(strCommand)
		Next intLoop
		For intLoop = 0 To 3
			If gaintGraphEnabled(intLoop) = 0 Then
				Continue For
			End If
			astrReply(intLoop) = mamscPort(intLoop).ReadLine()
		Next intLoop
		Return astrReply
	End Function

	''' <summary>製品にコマンドを送る（片方向）</summary>
	''' <param name="intNo">コマンドを送る機器No</param>
	''' <param name="strCommand">送るコマンドの文字列</param>
	''' <returns>製品からの戻り文字列</returns>
	Private Function SendCommandSingle(ByVal intNo As Integer, ByVal strCommand As String) As String

		' The result is "" for an out-of-range or disabled device, and on a serial error PART_ERR
		' returns whatever was read so far.
		SendCommandSingle = ""
		If intNo < 0 Or intNo >= cintMaxGraphNo Then
			Return SendCommandSingle
		End If
		If gaintGraphEnabled(intNo) = 0 Then
			Return SendCommandSingle
		End If

		On Error GoTo PART_ERR

		' Stale input is discarded before writing so old bytes are not read as the reply, and
		' again after reading to drop any extra lines.
		mamscPort(intNo).DiscardInBuffer()
		mamscPort(intNo).WriteLine(strCommand)
		SendCommandSingle = mamscPort(intNo).ReadLine()
		mamscPort(intNo).DiscardInBuffer()

PART_ERR:
		Return SendCommandSingle
	End Function

	''' <summary>製品にコマンドを送る（双方向）</summary>
	''' <param name="intNo">コマンドを送る機器No</param>
	''' <param name="strCommand">送るコマンドの文字列</param>
	''' <returns>製品からの戻り文字列</returns>
	Private Function SendCommandTriple(ByVal intNo As Integer, ByVal strCommand As String, ByVal intLine As Integer) As String()
		' intLine selects how many reply lines are read (2, 3 or 4); element 3 stays Nothing
		' unless intLine is 4.
		Dim astrReply(3) As String

		astrReply(0) = ""
		astrReply(1) = ""
		astrReply(2) = ""

		If intLine = 4 Then
			astrReply(3) = ""
		End If

		If intNo < 0 Or intNo >= cintMaxGraphNo Then
			Return astrReply
		End If
		If gaintGraphEnabled(intNo) = 0 Then
			Return astrReply
		End If

		On Error GoTo PART_ERR

		mamscPort(intNo).DiscardInBuffer()
		mamscPort(intNo).WriteLine(strCommand)
		astrReply(0) = mamscPort(intNo).ReadLine()
		astrReply(1) = mamscPort(intNo).ReadLine()
		If intLine > 2 Then
			astrReply(2) = mamscPort(intNo).ReadLine()

			If intLine = 4 Then
				astrReply(3) = mamscPort(intNo).ReadLine()
			End If
		End If
		mamscPort(intNo).DiscardInBuffer()

PART_ERR:
		Return astrReply
	End Function

	'==================================================================================
	'　通信
	'==================================================================================
	''' <summary>使用するコマンドを送る関数</summary>
	''' <param name="intNo">送るコマンドの機器No</param>
	''' <param name="strCommand">送るコマンド</param>
	''' <returns>送った後の製品からの戻り値</returns>
	Public Function PublicSendCommand(ByVal intNo As Integer, ByVal strCommand As String) As String
		' The device's port is opened if needed, and it is closed again afterwards only while
		' mtmrTimer is stopped, so a running poll keeps its port open.
		Call InitialComm(intNo)

		PublicSendCommand = SendCommandSingle(intNo, strCommand)

		If mtmrTimer.Enabled = False Then
			Call CloseComm(intNo)
		End If

	End Function

	''' <summary>使用機器(iTG/TG-201)の中での最大バージョンを取得する</summary>
	''' <returns>使用機器の最大バージョン</returns>
	Private Function GetTGVersions() As Integer

		Dim intLoop As Integer
		Dim typSetting As New Settings

		' The result starts at cintVersionTG300C and rises to the largest intTGVer among devices
		' whose GetSettingSingle returns 0, so it never falls below that starting value.
		GetTGVersions = cintVersionTG300C

		For intLoop = 0 To 3
			If GetSettingSingle(intLoop, typSetting, True) = 0 Then
				If GetTGVersions < typSetting.intTGVer Then
					GetTGVersions = typSetting.intTGVer
				End If
			End If
		Next intLoop

		typSetting = Nothing

	End Function

	''' <summary>ユニットによって現在のユニットを切り替える</summary>
	Private Function CheckUnit() As Integer

		Dim astrReply(3) As String
		Dim astrTemp() As String
		Dim bytPrevUnit As Byte
		Dim intLoop As Integer
		Dim intPrevVer As Integer
		Dim strTemp As String

		' A change in the highest device version rebuilds the axis lists before the units are
		' read.
		intPrevVer = mintVersion
		mintVersion = GetTGVersions()
		'Verが違っていたら単位の読み込み
		If intPrevVer <> mintVersion Then SetPressUnits(mbytLastUnit, , mintVersion)

		bytPrevUnit = mbytLastUnit
		' Byte.MaxValue means no unit has been read yet. The first enabled device's unit is
		' adopted, and the axes are rebuilt if it differs from the previous unit; any later device
		' that reports a different unit sets 128, which then stays.
		mbytLastUnit = Byte.MaxValue

		For intLoop = 0 To 3
			If gaintGraphEnabled(intLoop) <> 0 Then
				InitialComm(intLoop)

				astrReply(intLoop) = SendCommandSingle(intLoop, "PRS UNIT")
				If (mtmrTimer.Enabled = False) Then
					Call CloseComm(intLoop)
				End If

				' The reply must split into exactly two space-separated tokens with the unit
				' second; anything else returns the 1-based device number.
				astrTemp = Split(astrReply(intLoop))
				If UBound(astrTemp) = 1 Then
					strTemp = UCase$(astrTemp(1))

					' ユニットを pa (0) or torr (1) or mbar (2) に設定する
					If strTemp = "PA" Then
						If mbytLastUnit = Byte.MaxValue Then
							mbytLastUnit = ePressureUnit.Pa
							If bytPrevUnit <> mbytLastUnit Then
								SetPressUnits(mbytLastUnit, , mintVersion)
							End If
						End If
						If mbytLastUnit <> ePressureUnit.Pa Then
							mbytLastUnit = 128
						End If
					ElseIf strTemp = "TORR" Then
						If mbytLastUnit = Byte.MaxValue Then
							mbytLastUnit = ePressureUnit.Torr
							If bytPrevUnit <> mbytLastUnit Then
								SetPressUnits(mbytLastUnit, , mintVersion)
							End If
						End If
						If mbytLastUnit <> ePressureUnit.Torr Then
							mbytLastUnit = 128
						End If
					ElseIf strTemp = "MBAR" Then
						If mbytLastUnit = Byte.MaxValue Then
							mbytLastUnit = ePressureUnit.mbar
							If bytPrevUnit <> mbytLastUnit Then
								SetPressUnits(mbytLastUnit, , mintVersion)
							End If
						End If
						If mbytLastUnit <> ePressureUnit.mbar Then
							mbytLastUnit = 128
						End If
					Else
						Return (intLoop + 1)
					End If
				Else
					Return (intLoop + 1)
				End If
			End If
		Next intLoop

		' The result is 0 when all enabled devices agree, 128 on a mismatch and 255 when no device
		' is enabled; these stay apart from the device numbers 1 to 4 returned on a bad reply.
		If (mbytLastUnit = 128 OrElse mbytLastUnit = Byte.MaxValue) Then
			Return mbytLastUnit
		End If
		Return 0

	End Function

	'==================================================================================
	'　定周期処理
	'==================================================================================
	''' <summary>データの取得</summary>
	''' <returns>更新の有無</returns>
	Private Function GetPressData() As Integer

		' Any error jumps to PART_ERR, so the logging and auto-save below still run with whatever
		' values are set by then.
		On Error GoTo PART_ERR

		Static intCount As Integer = 1

		GetPressData = 0

		Dim intReturnCode As Integer

		Dim astrValue() As String = SendCommandAll("GET")
		Dim astrTemp() As String
		Dim intReplyCount As Integer

		intCount += 1
		For intReplyCount = 0 To 3
			' A five-token reply such as GET, 1.23, E-04, PA, 1A stores pressure "1.23E-04", unit
			' Pa and status 26.
			astrTemp = Split(astrValue(intReplyCount))
			If Len(astrValue(intReplyCount)) > 0 Then
				If UCase$(astrTemp(0)) = "GET" Then
					If UBound(astrTemp) > 3 Then
						If UBound(astrTemp) = 4 Then
							mastrLastPress(intReplyCount) = astrTemp(1) & astrTemp(2)
							If UCase$(astrTemp(3)) = "PA" Then
								mbytLastUnit = ePressureUnit.Pa
							End If
							If UCase$(astrTemp(3)) = "TORR" Then
								mbytLastUnit = ePressureUnit.Torr
							End If
							If UCase$(astrTemp(3)) = "MBAR" Then
								mbytLastUnit = ePressureUnit.mbar
							End If
							' Status codes are hexadecimal, so "1A" is stored as 26. Unparsable
							' status is stored as cintInvalidStatus, which the drawing code treats as no status.
							If Integer.TryParse(astrTemp(4), Globalization.NumberStyles.HexNumber, Nothing, intReturnCode) Then
								maintLastStatus(intReplyCount) = intReturnCode
							Else
								maintLastStatus(intReplyCount) = cintInvalidStatus
							End If
						Else
							mastrLastPress(intReplyCount) = ""
							maintLastStatus(intReplyCount) = cintInvalidStatus
						End If
					Else
						' Shorter replies: NO EMISSION clears the pressure and takes the status
						' from token 3, STANDBY keeps the previous pressure string and takes the
						' status from token 2, and anything else clears both.
						If UCase$(astrTemp(1)) = "NO" And UCase$(astrTemp(2)) = "EMISSION" Then
							mastrLastPress(intReplyCount) = ""
							If Integer.TryParse(astrTemp(3), Globalization.NumberStyles.HexNumber, Nothing, intReturnCode) Then
								maintLastStatus(intReplyCount) = intReturnCode
							Else
								maintLastStatus(intReplyCount) = cintInvalidStatus
							End If
						Else
							If UCase$(astrTemp(1)) = "STANDBY" Then
								If Integer.TryParse(astrTemp(2), Globalization.NumberStyles.HexNumber, Nothing, intReturnCode) Then
									maintLastStatus(intReplyCount) = intReturnCode
								Else
									maintLastStatus(intReplyCount) = cintInvalidStatus
								End If
							Else
								mastrLastPress(intReplyCount) = ""
								maintLastStatus(intReplyCount) = cintInvalidStatus
							End If
						End If
					End If
				Else
					mastrLastPress(intReplyCount) = ""
					maintLastStatus(intReplyCount) = cintInvalidStatus
				End If
			Else
				mastrLastPress(intReplyCount) = ""
				maintLastStatus(intReplyCount) = cintInvalidStatus
			End If
		Next intReplyCount

PART_ERR:

		' AddPressString may advance intStartX, and the scrollbar is shifted back by the same
		' amount so that the view stays on the same samples.
		Dim intPrevIndexNo As Integer = mudtLogDatas.intStartX

		If mudtLogDatas.AddPressString(mastrLastPress, maintLastStatus, -1) Then
			' Bit 2 of the return value reports that the log accepted a new sample.
			GetPressData = GetPressData Or 2
			' For example, with intStartX moving from 0 to 10 and Maximum 500, Maximum becomes 490
			' and a Value of 200 becomes 190.
			hsbGraph.Maximum = (intPrevIndexNo + hsbGraph.Maximum) - mudtLogDatas.intStartX


			Dim intNewValue As Integer
			' When the view already reaches the end, it is pinned to the last page (Maximum + 1 -
			' LargeChange) so that new samples stay visible; a negative result is clamped to 0.
			If (hsbGraph.Maximum > hsbGraph.Value + hsbGraph.LargeChange) = False Then
				intNewValue = hsbGraph.Maximum + 1 - hsbGraph.LargeChange
			Else
				intNewValue = (intPrevIndexNo + hsbGraph.Value) - mudtLogDatas.intStartX
			End If
			If intNewValue < 0 Then
				intNewValue = 0
			End If
			hsbGraph.Value = intNewValue


		End If


		' When the running index reaches a multiple of cintMaxLogData, this sample closes the
		' current auto-save file and a new file is started whose start index follows on; for
		' example, with cintMaxLogData 1000, intStartX 0 and intNumber 1000, the next file starts
		' at 1000.
		If (mudtLogDatas.intStartX + mudtLogDatas.intNumber) Mod cintMaxLogData = 0 Then

			SaveFile_AutoSave_AddData(mastrLastPress, maintLastStatus)

			gstrAutoSaveFileName = mudtAutoSaveFileName.AddFileName()

			mudtTempLogDatas.bytUnit = mudtLogDatas.bytUnit
			mudtTempLogDatas.intStartX = mudtLogDatas.intStartX + mudtLogDatas.intNumber
			mudtTempLogDatas.intIncreaseX = mudtLogDatas.intIncreaseX
			mudtTempLogDatas.intMaxIndex = mudtLogDatas.intMaxIndex
			mudtTempLogDatas.intNumber = 0
			SaveFile_AutoSave_Initialize(mudtTempLogDatas)

		Else
			SaveFile_AutoSave_AddData(mastrLastPress, maintLastStatus)
		End If

		Return GetPressData


	End Function

End Class
