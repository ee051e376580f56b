''' <summary>
''' Dialog that edits one entry of the shared gaudtSetting array: LoadSetting copies that entry into
''' the combo boxes, text box and numeric fields, and SaveSetting writes them back when OK is
''' clicked, while Cancel closes without writing anything. LoadSetting must run before the form is
''' used, because it sets mintNo, which every later read and write indexes with. Each of the four
''' setpoints is edited as a mantissa field paired with an exponent field. When the pressure unit
''' changes, the setpoints are captured, the exponent ranges are reset, and the values are converted
''' through modPublic and written back, with mintSelectedIndex remembering which unit the shown
''' values are in.
''' </summary>
Public Class frmSettingTG101
#Region "定数宣言"
#End Region

#Region "変数宣言"
    ''' <summary>
    ''' Zero-based index into gaudtSetting for the entry being edited; it is shown to the user as
    ''' mintNo + 1.
    ''' </summary>
    Private mintNo As Integer                       '機器No.
    ''' <summary>
    ''' Unit index that the setpoint fields are currently expressed in; cboUnit_SelectedIndexChanged
    ''' compares it with the new index to decide whether a conversion is needed.
    ''' </summary>
    Private mintSelectedIndex As Integer            '圧力単位
#End Region

#Region "プロパティー"
#End Region

#Region "関数・サブルーチン"
    '外部呼び出し関数

    '環境設定の読み込み
    Public Sub LoadSetting(ByVal intNo As Integer)
        ' Must be stored first, since every gaudtSetting access below and in SaveSetting uses it.
        mintNo = intNo

        Me.Text = "ToughGauge 101 Setting No." & CStr(mintNo + 1)
        Me.lblTitle.Text = CStr(mintNo + 1)

        '圧力単位の読み込み
        Select Case gaudtSetting(mintNo).bytUnit
            ' Maps the stored unit to a combo index (Pa 0, Torr 1, mbar 2), and any unknown value
            ' falls back to index 0. If this change raises cboUnit_SelectedIndexChanged, any
            ' conversion it does is overwritten by the setpoint loads further down.
            Case ePressureUnit.Pa
                Me.cboUnit.SelectedIndex = 0
            Case ePressureUnit.Torr
                Me.cboUnit.SelectedIndex = 1
            Case ePressureUnit.mbar
                Me.cboUnit.SelectedIndex = 2
            Case Else
                Me.cboUnit.SelectedIndex = 0
        End Select

        'AR小数部入力の範囲を設定
        Call SetARPointMinMax()
        ' Set only after the unit is chosen, so later unit changes convert from the unit actually
        ' loaded.
        mintSelectedIndex = Me.cboUnit.SelectedIndex

        'フィラメントの読み込み
        Select Case gaudtSetting(mintNo).bytDegas
            Case 0
                Me.cboDegas.SelectedIndex = 0
            Case 1
                Me.cboDegas.SelectedIndex = 1
            Case Else
                Me.cboDegas.SelectedIndex = 0
        End Select

        '指数部分の読込
        Dim arrSplit() As String
        Dim strTemp As String
        Dim bytUnit As Byte
        Dim bytNum As Byte
        Dim shtTemp As Short
        Dim shtEmission As Short
        Dim bytTemp As Byte
        Dim shtDispAngle As Short

        'タフモード温度の読込
        shtTemp = gaudtSetting(mintNo).shtToughModeTemp
        ' 0, 300, 500, 700 and 900 map to indexes 0 to 4; any other stored value shows index 2,
        ' the 500 entry.
        If shtTemp = 0 Then
            Me.cboToughModeTemp.SelectedIndex = 0
        ElseIf shtTemp = 300 Then
            Me.cboToughModeTemp.SelectedIndex = 1
        ElseIf shtTemp = 500 Then
            Me.cboToughModeTemp.SelectedIndex = 2
        ElseIf shtTemp = 700 Then
            Me.cboToughModeTemp.SelectedIndex = 3
        ElseIf shtTemp = 900 Then
            Me.cboToughModeTemp.SelectedIndex = 4
        Else
            Me.cboToughModeTemp.SelectedIndex = 2
        End If

        '値読込
        strTemp = Format(gaudtSetting(mintNo).dblSP1ReleasePoint, "0.00E+00")
        arrSplit = Split(strTemp, "E")

        '初期値セット
        Me.nudSP1RM.Value = 1
        Me.nudSP1RE.Value = -7

        '指数取得
        If UBound(arrSplit) = 1 Then
            ' Each part is clamped to its field's range rather than assigned out of range. For
            ' example, an exponent of -9 while the unit is Pa (range -7 to 1) is shown as -7. This
            ' works because SetARPointMinMax already ran.
            If CDec(arrSplit(0)) > Me.nudSP1RM.Maximum Or CDec(arrSplit(0)) < Me.nudSP1RM.Minimum Then
                If CDec(arrSplit(0)) > Me.nudSP1RM.Maximum Then
                    Me.nudSP1RM.Value = Me.nudSP1RM.Maximum
                Else
                    Me.nudSP1RM.Value = Me.nudSP1RM.Minimum
                End If
            Else
                Me.nudSP1RM.Value = CDec(arrSplit(0))
            End If
            If CDec(arrSplit(1)) > Me.nudSP1RE.Maximum Or CDec(arrSplit(1)) < Me.nudSP1RE.Minimum Then
                If CDec(arrSplit(1)) > Me.nudSP1RE.Maximum Then
                    Me.nudSP1RE.Value = Me.nudSP1RE.Maximum
                Else
                    Me.nudSP1RE.Value = Me.nudSP1RE.Minimum
                End If
            Else
                Me.nudSP1RE.Value = CDec(arrSplit(1))
            End If

        End If


        '値読込
        strTemp = Format(gaudtSetting(mintNo).dblSP1AtackPoint, "0.00E+00")
        arrSplit = Split(strTemp, "E")

        '初期値セット
        Me.nudSP1AM.Value = 1
        Me.nudSP1AE.Value = -7

        '指数取得
        If UBound(arrSplit) = 1 Then
            If CDec(arrSplit(0)) > Me.nudSP1AM.Maximum Or CDec(arrSplit(0)) < Me.nudSP1AM.Minimum Then
                If CDec(arrSplit(0)) > Me.nudSP1AM.Maximum Then
                    Me.nudSP1AM.Value = Me.nudSP1AM.Maximum
                Else
                    Me.nudSP1AM.Value = Me.nudSP1AM.Minimum
                End If
            Else
                Me.nudSP1AM.Value = CDec(arrSplit(0))
            End If
            If CDec(arrSplit(1)) > Me.nudSP1AE.Maximum Or CDec(arrSplit(1)) < Me.nudSP1AE.Minimum Then
                If CDec(arrSplit(1)) > Me.nudSP1AE.Maximum Then
                    Me.nudSP1AE.Value = Me.nudSP1AE.Maximum
                Else
                    Me.nudSP1AE.Value = Me.nudSP1AE.Minimum
                End If
            Else
                Me.nudSP1AE.Value = CDec(arrSplit(1))
            End If
        End If

        '値読込
        strTemp = Format(gaudtSetting(mintNo).dblSP2ReleasePoint, "0.00E+00")
        arrSplit = Split(strTemp, "E")

        '初期値セット
        Me.nudSP2RM.Value = 1
        Me.nudSP2RE.Value = -7

        '指数取得
        If UBound(arrSplit) = 1 Then
            If CDec(arrSplit(0)) > Me.nudSP2RM.Maximum Or CDec(arrSplit(0)) < Me.nudSP2RM.Minimum Then
                If CDec(arrSplit(0)) > Me.nudSP2RM.Maximum Then
                    Me.nudSP2RM.Value = Me.nudSP2RM.Maximum
                Else
                    Me.nudSP2RM.Value = Me.nudSP2RM.Minimum
                End If
            Else
                Me.nudSP2RM.Value = CDec(arrSplit(0))
            End If
            If CDec(arrSplit(1)) > Me.nudSP2RE.Maximum Or CDec(arrSplit(1)) < Me.nudSP2RE.Minimum Then
                If CDec(arrSplit(1)) > Me.nudSP2RE.Maximum Then
                    Me.nudSP2RE.Value = Me.nudSP2RE.Maximum
                Else
                    Me.nudSP2RE.Value = Me.nudSP2RE.Minimum
                End If
            Else
                Me.nudSP2RE.Value = CDec(arrSplit(1))
            End If
        End If


        '値読込
        strTemp = Format(gaudtSetting(mintNo).dblSP2AtackPoint, "0.00E+00")
        arrSplit = Split(strTemp, "E")

        '初期値セット
        Me.nudSP2AM.Value = 1
        Me.nudSP2AE.Value = -7

        '指数取得
        If UBound(arrSplit) = 1 Then
            If CDec(arrSplit(0)) > Me.nudSP2AM.Maximum Or CDec(arrSplit(0)) < Me.nudSP2AM.Minimum Then
                If CDec(arrSplit(0)) > Me.nudSP2AM.Maximum Then
                    Me.nudSP2AM.Value = Me.nudSP2AM.Maximum
                Else
                    Me.nudSP2AM.Value = Me.nudSP2AM.Minimum
                End If
            Else
                Me.nudSP2AM.Value = CDec(arrSplit(0))
            End If
            If CDec(arrSplit(1)) > Me.nudSP2AE.Maximum Or CDec(arrSplit(1)) < Me.nudSP2AE.Minimum Then
                If CDec(arrSplit(1)) > Me.nudSP2AE.Maximum Then
                    Me.nudSP2AE.Value = Me.nudSP2AE.Maximum
                Else
                    Me.nudSP2AE.Value = Me.nudSP2AE.Minimum
                End If
            Else
                Me.nudSP2AE.Value = CDec(arrSplit(1))
            End If
        End If

        '名前の読込
        Me.txtName.Text = gaudtSetting(mintNo).strName

        'エミッション電流の読込
        shtEmission = gaudtSetting(mintNo).shtEmission
        ' 50 shows index 0 and 1000 shows index 1; other values fall back to index 0. SaveSetting
        ' reads the combo text back as a number.
        If shtEmission = 50 Then
            Me.cboEmission.SelectedIndex = 0
        ElseIf shtEmission = 1000 Then
            Me.cboEmission.SelectedIndex = 1
        Else
            Me.cboEmission.SelectedIndex = 0
        End If

        'アナログ出力モードの読込
        Select Case gaudtSetting(mintNo).bytAnalog
            ' Select Case takes the first matching case, so the literal 0 and 1 cases are reached
            ' only when they differ from the enum values above. Every value other than Linear
            ' shows index 1.
            Case eAnalogOutputMode.Log
                Me.cboAnalog.SelectedIndex = 1
            Case eAnalogOutputMode.Linear
                Me.cboAnalog.SelectedIndex = 0
            Case 0
                Me.cboAnalog.SelectedIndex = 1
            Case 1
                Me.cboAnalog.SelectedIndex = 1
            Case Else
                Me.cboAnalog.SelectedIndex = 1
        End Select

        '液晶画面表示角度の読み込み
        shtDispAngle = gaudtSetting(mintNo).shtDispAngle
        ' 0, 90, 180 and 270 map to indexes 0 to 3; other values show index 0. On save, the combo
        ' text is parsed back into the angle.
        If shtDispAngle = 0 Then
            Me.cboDispAngle.SelectedIndex = 0
        ElseIf shtDispAngle = 90 Then
            Me.cboDispAngle.SelectedIndex = 1
        ElseIf shtDispAngle = 180 Then
            Me.cboDispAngle.SelectedIndex = 2
        ElseIf shtDispAngle = 270 Then
            Me.cboDispAngle.SelectedIndex = 3
        Else
            Me.cboDispAngle.SelectedIndex = 0
        End If

    End Sub

    'AR小数部入力の範囲を設定
    Private Sub SetARPointMinMax()
        ' Only the four exponent fields get new ranges: Pa (index 0) allows -7 to 1, and Torr and
        ' mbar (indexes 1 and 2) allow -9 to -1. Any other index leaves the ranges as they are.
        ' Mantissa ranges are not touched here.
        Select Case Me.cboUnit.SelectedIndex
            Case 0
                Me.nudSP1AE.Maximum = 1          '指数上限
                Me.nudSP1AE.Minimum = -7         '指数下限
                Me.nudSP1RE.Maximum = 1          '指数上限
                Me.nudSP1RE.Minimum = -7         '指数下限
                Me.nudSP2AE.Maximum = 1          '指数上限
                Me.nudSP2AE.Minimum = -7         '指数下限
                Me.nudSP2RE.Maximum = 1          '指数上限
                Me.nudSP2RE.Minimum = -7         '指数下限
            Case 1
                Me.nudSP1AE.Maximum = -1          '指数上限
                Me.nudSP1AE.Minimum = -9          '指数下限
                Me.nudSP1RE.Maximum = -1          '指数上限
                Me.nudSP1RE.Minimum = -9          '指数下限
                Me.nudSP2AE.Maximum = -1          '指数上限
                Me.nudSP2AE.Minimum = -9          '指数下限
                Me.nudSP2RE.Maximum = -1          '指数上限
                Me.nudSP2RE.Minimum = -9          '指数下限
            Case 2
                Me.nudSP1AE.Maximum = -1          '指数上限
                Me.nudSP1AE.Minimum = -9          '指数下限
                Me.nudSP1RE.Maximum = -1          '指数上限
                Me.nudSP1RE.Minimum = -9          '指数下限
                Me.nudSP2AE.Maximum = -1          '指数上限
                Me.nudSP2AE.Minimum = -9          '指数下限
                Me.nudSP2RE.Maximum = -1          '指数上限
                Me.nudSP2RE.Minimum = -9          '指数下限
        End Select

    End Sub

    '環境設定の保存
    Public Sub SaveSetting()
        ' Stores the combo index itself as the unit byte.
        gaudtSetting(mintNo).bytUnit = CByte(Me.cboUnit.SelectedIndex)
        ' Tough mode temperature comes from the displayed text, so an entry whose text is not
        ' numeric is saved as 0.
        If IsNumeric(Me.cboToughModeTemp.Text) = False Then
            gaudtSetting(mintNo).shtToughModeTemp = 0
        Else
            gaudtSetting(mintNo).shtToughModeTemp = CShort(Me.cboToughModeTemp.Text)
        End If
        gaudtSetting(mintNo).bytDegas = CByte(Me.cboDegas.SelectedIndex)
        ' Rebuilds each setpoint from text. For example, mantissa 2.5 and exponent -5 give
        ' "2.5E-5", which parses to 2.5E-05.
        gaudtSetting(mintNo).dblSP1ReleasePoint = CDbl(CStr(Me.nudSP1RM.Value) & "E" & CStr(Me.nudSP1RE.Value))
        gaudtSetting(mintNo).dblSP1AtackPoint = CDbl(CStr(Me.nudSP1AM.Value) & "E" & CStr(Me.nudSP1AE.Value))
        gaudtSetting(mintNo).dblSP2ReleasePoint = CDbl(CStr(Me.nudSP2RM.Value) & "E" & CStr(Me.nudSP2RE.Value))
        gaudtSetting(mintNo).dblSP2AtackPoint = CDbl(CStr(Me.nudSP2AM.Value) & "E" & CStr(Me.nudSP2AE.Value))
        gaudtSetting(mintNo).strName = Me.txtName.Text

        ' Parses the displayed text, so every emission entry must read as a whole number.
        gaudtSetting(mintNo).shtEmission = CShort(Me.cboEmission.Text)

        ' Index 0 saves Linear and index 1 saves Log; no selection or any other index saves 0.
        Select Case Me.cboAnalog.SelectedIndex
            Case 0      'リニア
                gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Linear
            Case 1      '対数
                gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Log
            Case Else
                gaudtSetting(mintNo).bytAnalog = 0
        End Select

        gaudtSetting(mintNo).shtDispAngle = CShort(Me.cboDispAngle.Text)

    End Sub

    'フォームのロード
    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    '「適用」ボタンのクリック
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '設定の保存
        Call Me.SaveSetting()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub
    '「キャンセル」のクリック
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel returns without calling SaveSetting, so gaudtSetting keeps the values it had
        ' before the dialog opened.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    '圧力単位のインデックスが変更
    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        ' Holds the four setpoints: row 0 is setpoint 1 and row 1 is setpoint 2; column 0 is
        ' attack and column 1 is release.
        Dim aadblARPoints(1, 1) As Double

        '単位変更があれば数値を変更
        If mintSelectedIndex <> Me.cboUnit.SelectedIndex Then

            'AR小数部入力の範囲を設定
            Call SaveARPoints(aadblARPoints)
            Call SetARPointMinMax()
            ' Converts from the previous unit (mintSelectedIndex) to the new one before the values
            ' are written back into the newly ranged fields.
            Call ConvertARPoints(aadblARPoints, mintSelectedIndex, Me.cboUnit.SelectedIndex)

            '値セット
            Call LoadARPoints(aadblARPoints)

            ' Records the new unit so that the next change converts from it.
            mintSelectedIndex = Me.cboUnit.SelectedIndex

        End If
    End Sub
    'ARポイントの保存
    Private Sub SaveARPoints(ByRef aadblARPoints(,) As Double)

        '小数部・指数部読込
        aadblARPoints(0, 0) = modPublic.SaveARPoint(Me.nudSP1AM, Me.nudSP1AE)
        aadblARPoints(0, 1) = modPublic.SaveARPoint(Me.nudSP1RM, Me.nudSP1RE)
        aadblARPoints(1, 0) = modPublic.SaveARPoint(Me.nudSP2AM, Me.nudSP2AE)
        aadblARPoints(1, 1) = modPublic.SaveARPoint(Me.nudSP2RM, Me.nudSP2RE)

    End Sub
    'ARポイントを単位換算
    Private Sub ConvertARPoints(ByVal aadblARPoints(,) As Double, _
                                   ByVal intOldUnit As Integer, _
                                   ByVal intNewUnit As Integer)
        '圧力単位変換
        aadblARPoints(0, 0) = modPublic.ConvertARPoint(aadblARPoints(0, 0), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))
        aadblARPoints(0, 1) = modPublic.ConvertARPoint(aadblARPoints(0, 1), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))
        aadblARPoints(1, 0) = modPublic.ConvertARPoint(aadblARPoints(1, 0), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))
        aadblARPoints(1, 1) = modPublic.ConvertARPoint(aadblARPoints(1, 1), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))

    End Sub
    'ARポイントの読み込み
    Private Sub LoadARPoints(ByRef aadblARPoints(,) As Double)

        '小数部・指数部書込
        modPublic.LoadARPoint(Me.nudSP1AM, Me.nudSP1AE, aadblARPoints(0, 0))
        modPublic.LoadARPoint(Me.nudSP1RM, Me.nudSP1RE, aadblARPoints(0, 1))
        modPublic.LoadARPoint(Me.nudSP2AM, Me.nudSP2AE, aadblARPoints(1, 0))
        modPublic.LoadARPoint(Me.nudSP2RM, Me.nudSP2RE, aadblARPoints(1, 1))

    End Sub
#End Region


End Class
