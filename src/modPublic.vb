Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization

''' <summary>
''' Module-level constants, shared state and helpers that sit between the acquisition form and its
''' files. Every per-gauge array here is sized cintMaxGraphNo, so gauge numbers run from 0 to 3.
''' </summary>
Public Module modPublic
    ''' <summary>
    ''' Number of sample points that one automatic save file covers in AutoSaveFileName, giving each
    ''' file a contiguous block of point numbers.
    ''' </summary>
    Public Const cintMaxLogData As Integer = 360000
    Public Const cintMaxGraphData As Integer = 100
    ''' <summary>
    ''' Gauge count. Arrays are declared with cintMaxGraphNo - 1 as their upper bound, so each gauge
    ''' index runs from 0 to 3.
    ''' </summary>
    Public Const cintMaxGraphNo As Integer = 4
    Public Const cstrNonoViewSettingsHeader As String = "NonoView Settings ～ののびゅー せってぃんぐ～" ' "NonoView Settings ~ののびゅー せってぃんぐ~" : Ver 1.5.0.3 shift-jis → 1.7.1.2 unicode
    Public Const cstrNonoViewGraphDatasHeader As String = "NonoView GraphDatas ～ののびゅー ぐらふでーた～" ' "NonoView GraphDatas ~ののびゅー ぐらふでーた~" : Ver 1.5.0.3 shift-jis → 1.7.1.2 unicode
    Public Const cstrNonoViewAutoSaveFileHeader As String = "NonoView GraphDatas Auto Save Text File Format" ' 2.0.0.0形式ファイル
    ''' <summary>
    ''' &amp;HFFFFFFFF in an Integer is -1. It marks a sample slot whose status is not known, and
    ''' the clearing and sliding code fills empty slots with it.
    ''' </summary>
    Public Const cintInvalidStatus As Integer = &HFFFFFFFF '-1
    ''' <summary>
    ''' &amp;H80000000 in an Integer is Integer.MinValue. LoadFile_AutoSave ORs it into its flag
    ''' result when an exception stops reading, so any failed load returns a negative number.
    ''' </summary>
    Public Const cintInvalidPosition As Integer = &H80000000 'IntMin
    ''' <summary>
    ''' Size passed to FusenDatas; because its arrays run 0 to this value inclusive, it gives one
    ''' more memo slot than the number.
    ''' </summary>
    Public Const cintMaxFusenData As Integer = 100

    Public Const cintVersionTG100 As Integer = &H1010000
    Public Const cintVersionTG101 As Integer = &H1010100
    Public Const cintVersionTG102S As Integer = &H1010200
    Public Const cintVersionTG102C As Integer = &H1010201
    Public Const cintVersionTG200C As Integer = &H1020001
    Public Const cintVersionCCTG100S As Integer = &H2010000
    Public Const cintVersionCCTG200 As Integer = &H2020000
    Public Const cintVersionTG200P As Integer = &H1020002
    Public Const cintVersionTG200 As Integer = &H1020003
    Public Const cintVersionTG201C As Integer = &H1020100
    Public Const cintVersionTG201P As Integer = &H1020101
    Public Const cintVersionTG300C As Integer = &H1030000
    Public Const cintVersionTG300P As Integer = &H1030001
    Public Const cintVersionTG301C As Integer = &H1030100

    Public Const GAS_USER_SETTING_INDEX As Integer = 3

    ''' <summary>圧力単位 (bytUnit)</summary>
    Public Enum ePressureUnit As Byte
        Pa = 0
        Torr = 1
        mbar = 2
    End Enum

    ''' <summary>測定制御 (bytMeasureControl: ECT NOR / EXT)</summary>
    Public Enum eMeasureControl As Byte
        Normal = 0
        Electric = 1
    End Enum

    ''' <summary>放電トリガ (bytDischargeTrigger: DCT OFF / HV)</summary>
    Public Enum eDischargeTrigger As Byte
        OFF = 0
        HV = 1
    End Enum

    ''' <summary>アナログ出力 (bytAnalog: OUT LOG / LIN)</summary>
    Public Enum eAnalogOutputMode As Byte
        ''' <summary>
        ''' Enum values begin at 2 here, so they match what the analog byte holds, not a zero-based
        ''' list.
        ''' </summary>
        Log = 2
        Linear = 3
    End Enum

    ''' <summary>平均回数 (bytAverageNumberIndex)</summary>
    Public Enum eAverageNumber As Byte
        Number1 = 1
        Number25 = 2
        Number100 = 3
    End Enum

    ''' <summary>
    ''' One entry per gauge, set to -1 when its port is enabled and 0 when disabled. Main fills it
    ''' from the stored port names.
    ''' </summary>
    Public gaintGraphEnabled(cintMaxGraphNo - 1) As Integer
    ''' <summary>
    ''' Per-gauge Settings records, each created with its field defaults in Main.
    ''' </summary>
    Public gaudtSetting(cintMaxGraphNo - 1) As Settings
    ''' <summary>
    ''' Port name per gauge, loaded from and saved to application settings; an empty string or "(NO
    ''' USE)" disables the gauge.
    ''' </summary>
    Public gastrCommPort(cintMaxGraphNo - 1) As String
    Public gintPressTimer As Integer
    ''' <summary>
    ''' Target file of SaveFile_AutoSave_Initialize and SaveFile_AutoSave_AddData. Main sets it to a
    ''' file beside the executable.
    ''' </summary>
    Public gstrAutoSaveFileName As String

    Public gfrmLog As frmNonoView

    ''' <summary>
    ''' Holds the trend samples of all gauges, plus a version header that records which build
    ''' created it. It is persisted by binary serialization (LoadLogFile/SaveLogFile), XML
    ''' (LoadLogFileXML/SaveLogFileXML) and the append-only text format of the auto-save routines.
    ''' </summary>
    <Serializable()> _
    Public Class GraphDatas
        ' Graph設定データ:XMLで保存
        Public strHeader As String
        Public intMajorVersion As Integer
        Public intMinorVersion As Integer
        Public shtMajorRevision As Short
        Public shtMinorRevision As Short
        '
        Public bytUnit As Byte
        Public intStartX As Integer
        Public intIncreaseX As Integer
        Public intReserved As Integer
        '
        Public intMaxIndex As Integer
        Public intNumber As Integer
        ''' <summary>
        ''' The first dimension is the gauge and the second the sample slot, from 0 to intMaxIndex
        ''' inclusive, so there are intMaxIndex + 1 slots per gauge. Values are kept as text in
        ''' "0.00E+00" form.
        ''' </summary>
        <XmlIgnore()> Public aastrPress(,) As String
        ''' <summary>
        ''' Status word per gauge and slot, parallel to aastrPress; cintInvalidStatus marks an
        ''' unknown slot.
        ''' </summary>
        <XmlIgnore()> Public aaintStatus(,) As Integer
        ''' <summary>
        ''' Three attack points per gauge, in columns 0 to 2. Data created with only two columns is
        ''' handled in Clone.
        ''' </summary>
        <XmlIgnore()> Public aastrAPoint(cintMaxGraphNo - 1, 2) As String '4(jag 2)連対応 2017/11/30
        <XmlIgnore()> Public aastrRPoint(cintMaxGraphNo - 1, 2) As String '4(jag 2)連対応 2017/11/30

        ''' <summary>
        ''' Stamps the header with the running assembly's version, sizes both sample tables to
        ''' intMaxDataNo + 1 slots per gauge, and then blanks everything through ClearPressData.
        ''' </summary>
        Public Sub New(ByVal intMaxDataNo As Integer)
            strHeader = cstrNonoViewGraphDatasHeader
            intMajorVersion = My.Application.Info.Version.Major
            intMinorVersion = My.Application.Info.Version.Minor
            shtMajorRevision = My.Application.Info.Version.MajorRevision
            shtMinorRevision = My.Application.Info.Version.MinorRevision

            intMaxIndex = intMaxDataNo

            ReDim aastrPress(cintMaxGraphNo - 1, intMaxIndex)
            ReDim aaintStatus(cintMaxGraphNo - 1, intMaxIndex)

            ClearPressData()
        End Sub

        ' XmlSerializer (LoadLogFileXML, SaveLogFileXML) needs a constructor without parameters and
        ' writes no two-dimensional array, so the four tables above go through XmlPress, XmlStatus,
        ' XmlAPoint and XmlRPoint, one row a gauge.
        Public Sub New()
            ' Passing 0 gives 4 by 1 tables that the Xml property setters then replace. Because
            ' intMaxIndex is read as its own field, it must agree with the length of the restored
            ' rows.
            Me.New(0)
        End Sub

        ''' <summary>
        ''' The getter builds a fresh jagged copy each time it is read. The setter swaps in a new
        ''' rectangular array, which sets the table's shape from the data.
        ''' </summary>
        Public Property XmlPress() As String()()
            Get
                Return ToRows(aastrPress)
            End Get
            Set(ByVal value As String()())
                aastrPress = FromRows(value)
            End Set
        End Property

        Public Property XmlStatus() As Integer()()
            Get
                Return ToRows(aaintStatus)
            End Get
            Set(ByVal value As Integer()())
                aaintStatus = FromRows(value)
            End Set
        End Property

        Public Property XmlAPoint() As String()()
            Get
                Return ToRows(aastrAPoint)
            End Get
            Set(ByVal value As String()())
                aastrAPoint = FromRows(value)
            End Set
        End Property

        Public Property XmlRPoint() As String()()
            Get
                Return ToRows(aastrRPoint)
            End Get
            Set(ByVal value As String()())
                aastrRPoint = FromRows(value)
            End Set
        End Property

        ''' <summary>
        ''' Copies row by row: a 4 by 3 table becomes four arrays of three. The bounds come from the
        ''' array itself, not from intMaxIndex.
        ''' </summary>
        Private Shared Function ToRows(Of T)(ByVal aaValue(,) As T) As T()()
            Dim aRows(UBound(aaValue, 1))() As T
            For intNo As Integer = 0 To UBound(aaValue, 1)
                ReDim aRows(intNo)(UBound(aaValue, 2))
                For intIndex As Integer = 0 To UBound(aaValue, 2)
                    aRows(intNo)(intIndex) = aaValue(intNo, intIndex)
                Next intIndex
            Next intNo
            Return aRows
        End Function

        ''' <summary>
        ''' Takes the column count from the first row for every row. The input must therefore hold
        ''' at least one row, and each row must be at least as long as the first, or indexing
        ''' throws.
        ''' </summary>
        Private Shared Function FromRows(Of T)(ByVal aRows()() As T) As T(,)
            Dim aaValue(UBound(aRows), UBound(aRows(0))) As T
            For intNo As Integer = 0 To UBound(aRows)
                For intIndex As Integer = 0 To UBound(aRows(0))
                    aaValue(intNo, intIndex) = aRows(intNo)(intIndex)
                Next intIndex
            Next intNo
            Return aaValue
        End Function

        ''' <summary>
        ''' Copies the unit, axis, count and every sample slot into a new instance of the same size.
        ''' The version fields come from the new instance's constructor, so the clone carries the
        ''' running build's version, not the source's.
        ''' </summary>
        Public Function Clone() As GraphDatas
            Dim udtCloneGraphData As New GraphDatas(intMaxIndex)

            udtCloneGraphData.bytUnit = bytUnit
            udtCloneGraphData.intStartX = intStartX
            udtCloneGraphData.intIncreaseX = intIncreaseX
            udtCloneGraphData.intReserved = intReserved

            udtCloneGraphData.intMaxIndex = intMaxIndex
            udtCloneGraphData.intNumber = intNumber

            For intNo As Integer = 0 To cintMaxGraphNo - 1
                For intIndex As Integer = 0 To intMaxIndex
                    udtCloneGraphData.aastrPress(intNo, intIndex) = aastrPress(intNo, intIndex)
                    udtCloneGraphData.aaintStatus(intNo, intIndex) = aaintStatus(intNo, intIndex)
                Next intIndex

                '4(jag 2)連対応 2017/11/30 start
                udtCloneGraphData.aastrAPoint(intNo, 0) = aastrAPoint(intNo, 0)
                udtCloneGraphData.aastrRPoint(intNo, 0) = aastrRPoint(intNo, 0)
                udtCloneGraphData.aastrAPoint(intNo, 1) = aastrAPoint(intNo, 1)
                udtCloneGraphData.aastrRPoint(intNo, 1) = aastrRPoint(intNo, 1)

                ' A source whose point tables have only columns 0 and 1 gets "0.00E+00" in column
                ' 2, so the clone always has three columns.
                If UBound(aastrAPoint, 2) < 2 Then
                    '旧フォーマットの場合
                    udtCloneGraphData.aastrAPoint(intNo, 2) = "0.00E+00"
                    udtCloneGraphData.aastrRPoint(intNo, 2) = "0.00E+00"
                Else
                    udtCloneGraphData.aastrAPoint(intNo, 2) = aastrAPoint(intNo, 2)
                    udtCloneGraphData.aastrRPoint(intNo, 2) = aastrRPoint(intNo, 2)
                End If
                '4(jag 2)連対応 2017/11/30 end
            Next intNo

            Return (udtCloneGraphData)
        End Function

        ''' <summary>
        ''' ReDim Preserve in Visual Basic can change only the last dimension, and only that one
        ''' changes here. Slots added by growing hold Nothing and 0, not the cleared defaults, until
        ''' something writes them.
        ''' </summary>
        Public Sub Resize(ByVal intMaxDataNo As Integer)
            '
            intMaxIndex = intMaxDataNo
            '
            ReDim Preserve aastrPress(cintMaxGraphNo - 1, intMaxIndex)
            ' The header fields are left as they are, and intNumber is not trimmed when the table
            ' shrinks.
            ReDim Preserve aaintStatus(cintMaxGraphNo - 1, intMaxIndex)
        End Sub

        ''' <summary>
        ''' Resets the axis to start 0 and step 1 and the unit to Pa, empties the count, and writes
        ''' "0.00E+00" with cintInvalidStatus into every sample slot and every attack and release
        ''' point. The arrays must already be allocated.
        ''' </summary>
        Public Sub ClearPressData()
            Dim intNo As Integer
            '
            bytUnit = ePressureUnit.Pa
            intStartX = 0
            intIncreaseX = 1
            intReserved = 0
            intNumber = 0
            '
            For intNo = 0 To cintMaxGraphNo - 1
                For intIndex As Integer = 0 To intMaxIndex
                    aastrPress(intNo, intIndex) = "0.00E+00"
                    aaintStatus(intNo, intIndex) = cintInvalidStatus
                Next intIndex

                aastrAPoint(intNo, 0) = "0.00E+00"
                aastrRPoint(intNo, 0) = "0.00E+00"
                aastrAPoint(intNo, 1) = "0.00E+00"
                aastrRPoint(intNo, 1) = "0.00E+00"
                aastrAPoint(intNo, 2) = "0.00E+00"
                aastrRPoint(intNo, 2) = "0.00E+00"
            Next intNo
        End Sub

        ''' <summary>
        ''' Scrolls the window left by intSlideGraphData slots so new samples fit. With the default
        ''' -1 it uses three fifths of intMaxIndex, rounded by CInt (banker's rounding). For
        ''' example, intMaxIndex 100 slides 60, and 12 gives 7.2 and slides 7.
        ''' </summary>
        Public Sub SlidePressData(Optional ByVal intSlideGraphData As Integer = -1)
            Dim intIndex As Integer
            Dim intNo As Integer

            If intSlideGraphData < 0 Then
                intSlideGraphData = CInt(intMaxIndex / 5 * 3)
            End If

            'Move
            For intIndex = 0 To intMaxIndex - intSlideGraphData
                ' Copies slots forward, for example slot 60 into slot 0 and slot 100 into slot 40
                ' when sliding 60 with intMaxIndex 100. Reading ahead of the write index keeps the
                ' overlap correct.
                For intNo = 0 To cintMaxGraphNo - 1
                    aastrPress(intNo, intIndex) = aastrPress(intNo, intIndex + intSlideGraphData)
                    aaintStatus(intNo, intIndex) = aaintStatus(intNo, intIndex + intSlideGraphData)
                Next intNo
            Next intIndex

            'Clear
            For intIndex = intMaxIndex - intSlideGraphData + 1 To intMaxIndex
                ' Blanks the vacated tail, which is slots 41 to 100 in the example, so stale
                ' samples are not shown twice.
                For intNo = 0 To cintMaxGraphNo - 1
                    aastrPress(intNo, intIndex) = "0.00E+00"
                    aaintStatus(intNo, intIndex) = cintInvalidStatus
                Next intNo
            Next intIndex

            '
            intNumber -= intSlideGraphData
            ' Moving intStartX by the slide keeps the absolute point number of each kept sample.
            ' Slot 0 now shows what was point intStartX + 60.
            intStartX += intSlideGraphData
        End Sub

        ''' <summary>
        ''' Appends one sample per gauge at slot intNumber. It returns True when the window had to
        ''' slide first, which tells the caller that slot positions have moved. The count is
        ''' increased even when every value was rejected.
        ''' </summary>
        Public Function AddPressString(ByVal astrPress() As String, ByVal aintStatus() As Integer, Optional ByVal intSlideGraphData As Integer = -1) As Boolean
            Dim intNo As Integer
            '
            AddPressString = False
            ' The slide happens when intNumber reaches intMaxIndex, so the last slot at
            ' intMaxIndex is never filled by appending.
            If intNumber >= intMaxIndex Then
                Call SlidePressData(intSlideGraphData)
                AddPressString = True
            End If

            For intNo = 0 To cintMaxGraphNo - 1
                aastrPress(intNo, intNumber) = "0.00E+00"

                ' Gauges beyond the supplied array keep "0.00E+00". A non-numeric value is also
                ' stored as "0.00E+00", and in both cases the status slot keeps whatever it held
                ' before.
                If intNo <= UBound(astrPress) Then
                    If IsNumeric(astrPress(intNo)) Then
                        aastrPress(intNo, intNumber) = astrPress(intNo)
                        aaintStatus(intNo, intNumber) = aintStatus(intNo)
                    End If
                End If
            Next intNo
            '
            intNumber += 1
        End Function

        ''' <summary>
        ''' Works like AddPressString but formats numbers itself and always uses the default slide
        ''' amount. The status array must be at least as long as adblValue.
        ''' </summary>
        Public Function AddPressDouble(ByVal adblValue() As Double, ByVal aintStatus() As Integer) As Boolean
            Dim intNo As Integer
            '
            AddPressDouble = False
            If intNumber >= intMaxIndex Then
                Call SlidePressData()
                AddPressDouble = True
            End If

            For intNo = 0 To cintMaxGraphNo - 1
                aastrPress(intNo, intNumber) = "0.00E+00"

                If intNo <= UBound(adblValue) Then
                    ' Gives two decimals in scientific notation. For example, 0.0012345 becomes
                    ' "1.23E-03".
                    aastrPress(intNo, intNumber) = Format(adblValue(intNo), "0.00E+00")
                    aaintStatus(intNo, intNumber) = aintStatus(intNo)
                End If
            Next intNo
            intNumber += 1
        End Function

        ''' <summary>
        ''' Writes one slot directly without touching intNumber. A gauge or slot outside the table
        ''' is ignored, and non-numeric text is stored as "0.00E+00".
        ''' </summary>
        Public Sub SetPressString(ByVal intNo As Integer, ByVal intIndex As Integer, ByVal strPress As String)
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            If Not (intIndex >= 0 And intIndex <= intMaxIndex) Then
                Exit Sub
            End If
            If IsNumeric(strPress) Then
                aastrPress(intNo, intIndex) = strPress
            Else
                aastrPress(intNo, intIndex) = "0.00E+00"
            End If
        End Sub

        Public Sub SetPressDouble(ByVal intNo As Integer, ByVal intIndex As Integer, ByVal dblValue As Double)
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            If Not (intIndex >= 0 And intIndex <= intMaxIndex) Then
                Exit Sub
            End If
            aastrPress(intNo, intIndex) = Format(dblValue, "0.00E+00")
        End Sub

        Public Sub SetStatus(ByVal intNo As Integer, ByVal intIndex As Integer, ByVal intStatus As Integer)
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            If Not (intIndex >= 0 And intIndex <= intMaxIndex) Then
                Exit Sub
            End If
            aaintStatus(intNo, intIndex) = intStatus
        End Sub

        '4(jag 2)連対応 2017/11/30 引数追加 start
        Public Sub SetAtackPointString(ByVal intNo As Integer, ByVal bytAP As Byte, ByVal strAPoint As String)
            ' bytAP selects column 0, 1 or 2 and is not range-checked, so a larger value throws
            ' IndexOutOfRangeException. Only the gauge number is validated.
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            If IsNumeric(strAPoint) Then
                aastrAPoint(intNo, bytAP) = strAPoint
            Else
                aastrAPoint(intNo, bytAP) = "0.00E+00"
            End If
        End Sub

        ''' <summary>
        ''' Formats with "0.00E+00", so 250.0 is stored as "2.50E+02".
        ''' </summary>
        Public Sub SetAtackPointDouble(ByVal intNo As Integer, ByVal bytAP As Byte, ByVal dblValue As Double)
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            aastrAPoint(intNo, bytAP) = Format(dblValue, "0.00E+00")
        End Sub

        Public Sub SetReleasePointString(ByVal intNo As Integer, ByVal bytRP As Byte, ByVal strRPoint As String)
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            If IsNumeric(strRPoint) Then
                aastrRPoint(intNo, bytRP) = strRPoint
            Else
                aastrRPoint(intNo, bytRP) = "0.00E+00"
            End If
        End Sub

        Public Sub SetReleasePointDouble(ByVal intNo As Integer, ByVal bytRP As Byte, ByVal dblValue As Double)
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Exit Sub
            End If
            aastrRPoint(intNo, bytRP) = Format(dblValue, "0.00E+00")
        End Sub
        '4(jag 2)連対応 2017/11/30 引数追加 end

        Public Function GetPressString(ByVal intNo As Integer, ByVal intIndex As Integer) As String
            ' A bad gauge number or slot returns an empty string. Here the accepted slots run from
            ' 0 to intMaxIndex - 1.
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return ("")
            End If
            If Not (intIndex >= 0 And intIndex < intMaxIndex) Then
                Return ("")
            End If
            Return (aastrPress(intNo, intIndex))
        End Function

        ''' <summary>
        ''' Out-of-range requests and non-numeric text return 0.
        ''' </summary>
        Public Function GetPressDouble(ByVal intNo As Integer, ByVal intIndex As Integer) As Double
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return (0)
            End If
            If Not (intIndex >= 0 And intIndex <= intMaxIndex) Then
                Return (0)
            End If
            ' With implicit conversion the stored text is turned into a Double when it is
            ' returned.
            If IsNumeric(aastrPress(intNo, intIndex)) Then
                Return (aastrPress(intNo, intIndex))
            Else
                Return (0)
            End If
        End Function

        ''' <summary>
        ''' Out-of-range requests return cintInvalidStatus, the same value used for unknown slots,
        ''' so callers cannot tell the two apart.
        ''' </summary>
        Public Function GetStatus(ByVal intNo As Integer, ByVal intIndex As Integer) As Integer
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return (cintInvalidStatus)
            End If
            If Not (intIndex >= 0 And intIndex <= intMaxIndex) Then
                Return (cintInvalidStatus)
            End If
            Return (aaintStatus(intNo, intIndex))
        End Function

        '4(jag 2)連対応 2017/11/30 引数追加 start
        Public Function GetAtackPointString(ByVal intNo As Integer, ByVal bytAP As Byte) As String
            ' Only the gauge number is checked; bytAP must be 0 to 2.
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return ("")
            End If
            Return (aastrAPoint(intNo, bytAP))
        End Function

        ''' <summary>
        ''' Non-numeric stored text returns 0. Numeric text is converted implicitly on return.
        ''' </summary>
        Public Function GetAtackPointDouble(ByVal intNo As Integer, ByVal bytAP As Byte) As Double
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return (0)
            End If
            If IsNumeric(aastrAPoint(intNo, bytAP)) Then
                Return (aastrAPoint(intNo, bytAP))
            Else
                Return (0)
            End If
        End Function

        ''' <summary>
        ''' Mirrors GetAtackPointString for the release points.
        ''' </summary>
        Public Function GetReleasePointString(ByVal intNo As Integer, ByVal bytRP As Byte) As String
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return ("")
            End If
            Return (aastrRPoint(intNo, bytRP))
        End Function

        ''' <summary>
        ''' Mirrors GetAtackPointDouble for the release points.
        ''' </summary>
        Public Function GetReleasePointDouble(ByVal intNo As Integer, ByVal bytRP As Byte) As Double
            If Not (intNo >= 0 And intNo < cintMaxGraphNo) Then
                Return (0)
            End If
            If IsNumeric(aastrRPoint(intNo, bytRP)) Then
                Return (aastrRPoint(intNo, bytRP))
            Else
                Return (0)
            End If
        End Function
        '4(jag 2)連対応 2017/11/30 引数追加 end

    End Class

    ''' <summary>
    ''' Carries only the header and version fields of GraphDatas.
    ''' </summary>
    <Serializable()> _
    Public Class GraphDatasVersion
        ' Graph設定データ:XMLで保存
        Public strHeader As String
        Public intMajorVersion As Integer
        Public intMinorVersion As Integer
        Public shtMajorRevision As Short
        Public shtMinorRevision As Short
    End Class

    ''' <summary>
    ''' A fixed pool of memo slots, each tied to an absolute sample point and recorded with a text,
    ''' a vertical position and a font color. A slot is in use only while its intMemoStatus entry is
    ''' True, so clearing a memo just drops that flag.
    ''' </summary>
    <Serializable()> _
    Public Class FusenDatas
        ''' <summary>
        ''' All five arrays run parallel, from 0 to intMaxIndex inclusive.
        ''' </summary>
        Public intMemoPoint() As Integer
        Public strMemoData() As String
        Public intMemoStatus() As Boolean
        Public intMaxIndex As Integer
        '
        Public dblYPoint() As Double
        Public intFontColor() As Integer

        ''' <summary>
        ''' intMaxFusenNo is the upper bound, so New(cintMaxFusenData) gives 101 slots.
        ''' </summary>
        Sub New(ByVal intMaxFusenNo As Integer)
            ReDim Me.intMemoPoint(intMaxFusenNo)
            ReDim Me.strMemoData(intMaxFusenNo)
            ReDim Me.intMemoStatus(intMaxFusenNo)
            '
            intMaxIndex = intMaxFusenNo
            ReDim Me.dblYPoint(intMaxFusenNo)
            ReDim Me.intFontColor(intMaxFusenNo)
        End Sub

        ''' <summary>
        ''' At most one memo per point. An active slot with the same point is overwritten first;
        ''' otherwise the first free slot is taken. It returns False only when every slot is busy
        ''' and none matches.
        ''' </summary>
        Public Function SetMemo(ByVal intPoint As Integer, ByVal strMemo As String, ByVal dblYPos As Double, ByVal intFntClr As Integer) As Boolean
            Dim intIndex As Integer

            'already exist set memo
            For intIndex = 0 To intMaxIndex
                ' The check runs over every active slot before any free slot is taken, so an
                ' existing memo is updated rather than duplicated.
                If intMemoStatus(intIndex) And intMemoPoint(intIndex) = intPoint Then
                    strMemoData(intIndex) = strMemo
                    dblYPoint(intIndex) = dblYPos
                    intFontColor(intIndex) = intFntClr
                    Return (True)
                End If
            Next intIndex

            'empty memo location try
            For intIndex = 0 To intMaxIndex
                ' Taking the first inactive slot reuses entries that DelMemo or AllClear freed.
                If Not intMemoStatus(intIndex) Then
                    intMemoPoint(intIndex) = intPoint
                    strMemoData(intIndex) = strMemo
                    intMemoStatus(intIndex) = True
                    dblYPoint(intIndex) = dblYPos
                    intFontColor(intIndex) = intFntClr
                    Return (True)
                End If
            Next intIndex

            'full of memo points
            Return (False)
        End Function

        ''' <summary>
        ''' Finds the active memo at intPoint. Color and position are copied out only when the
        ''' caller's variable holds something other than -1 on entry. A caller that passes -1, or
        ''' leaves the arguments out as WriteLogFile does, gets only the text.
        ''' </summary>
        Public Function GetMemo(ByVal intPoint As Integer, ByRef strMemo As String, Optional ByRef intFntClr As Integer = -1, Optional ByRef dblYPos As Double = -1) As Boolean
            Dim intIndex As Integer

            For intIndex = 0 To intMaxIndex
                If intMemoStatus(intIndex) And intMemoPoint(intIndex) = intPoint Then
                    strMemo = strMemoData(intIndex)
                    ' The incoming value acts as the request flag, so a caller must preset it, for
                    ' example to 0, to receive the color.
                    If intFntClr <> -1 Then
                        intFntClr = intFontColor(intIndex)
                    End If
                    If dblYPos <> -1 Then
                        dblYPos = dblYPoint(intIndex)
                    End If
                    Return (True)
                End If
            Next intIndex

            Return (False)
        End Function

        ''' <summary>
        ''' Scans every slot without stopping at the first match, so all active memos at that point
        ''' are released.
        ''' </summary>
        Public Sub DelMemo(ByVal intPoint As Integer)
            Dim intIndex As Integer

            For intIndex = 0 To intMaxIndex
                If intMemoStatus(intIndex) And intMemoPoint(intIndex) = intPoint Then
                    intMemoStatus(intIndex) = False
                End If
            Next intIndex
        End Sub

        ''' <summary>
        ''' Collects the points of active memos within the inclusive range intStartPoint to
        ''' intEndPoint into intSavePoint, then sorts that array in ascending order. It returns how
        ''' many were stored.
        ''' </summary>
        Public Function GetSaveMemoPoints(ByVal intStartPoint As Integer, ByVal intEndPoint As Integer, ByRef intSavePoint() As Integer, ByVal intSaveMaxPoint As Integer) As Integer
            Dim intSaveCount As Integer
            Dim intIndex As Integer

            intSaveCount = 0
            For intIndex = 0 To intMaxIndex
                If intMemoStatus(intIndex) And _
                   intStartPoint <= intMemoPoint(intIndex) And intMemoPoint(intIndex) <= intEndPoint Then
                    intSavePoint(intSaveCount) = intMemoPoint(intIndex)
                    intSaveCount += 1
                    ' The count is checked after storing, so up to intSaveMaxPoint + 1 entries are
                    ' written. intSavePoint must be able to hold that many.
                    If intSaveCount > intSaveMaxPoint Then
                        Array.Sort(intSavePoint)
                        Return (intSaveCount)
                    End If
                End If
            Next intIndex

            Array.Sort(intSavePoint)
            Return (intSaveCount)
        End Function

        ''' <summary>
        ''' Counts active memos in the inclusive point range, using the same test as
        ''' GetSaveMemoPoints but with no output array.
        ''' </summary>
        Public Function IsSaveMemoCount(ByVal intStartPoint As Integer, ByVal intEndPoint As Integer) As Integer
            Dim intSaveCount As Integer
            Dim intIndex As Integer

            intSaveCount = 0
            For intIndex = 0 To intMaxIndex
                If intMemoStatus(intIndex) And _
                   intStartPoint <= intMemoPoint(intIndex) And intMemoPoint(intIndex) <= intEndPoint Then
                    intSaveCount += 1
                End If
            Next intIndex

            Return (intSaveCount)
        End Function

        ''' <summary>
        ''' Only the in-use flags are cleared; the texts and points stay in memory until a slot is
        ''' reused.
        ''' </summary>
        Public Sub AllClear()
            Dim intIndex As Integer

            For intIndex = 0 To intMaxIndex
                intMemoStatus(intIndex) = False
            Next intIndex
        End Sub

        ''' <summary>
        ''' Returns True when no slot is free, which is the same condition under which SetMemo fails
        ''' for a new point.
        ''' </summary>
        Public Function IsFull() As Boolean
            Dim intIndex As Integer

            For intIndex = 0 To intMaxIndex
                If Not intMemoStatus(intIndex) Then
                    Return (False)
                End If
            Next intIndex

            Return (True)
        End Function
    End Class

    ''' <summary>
    ''' Tracks the series of time-stamped save files. Each one owns a block of cintMaxLogData point
    ''' numbers, so a point can be mapped back to its file.
    ''' </summary>
    <Serializable()> _
    Public Class AutoSaveFileName
        Public strAutoFileName() As String
        Public intStartPoint() As Integer
        Public intEndPoint() As Integer
        Public intFileCount As Integer

        Public Sub New()
            intFileCount = 0
        End Sub

        ''' <summary>
        ''' Grows the three arrays by one and records a new name together with its point range.
        ''' </summary>
        Public Function AddFileName() As String
            Dim strFileName As String

            ' The name is built from the current time to the second, so two calls within the same
            ' second produce the same path.
            strFileName = Path.Combine(Application.StartupPath, "NV_" & Format(Now(), "yyyyMMddHHmmss") & ".TXT")

            ReDim Preserve strAutoFileName(intFileCount)
            ReDim Preserve intStartPoint(intFileCount)
            ReDim Preserve intEndPoint(intFileCount)

            strAutoFileName(intFileCount) = strFileName
            ' File n covers n * 360000 to (n + 1) * 360000. For example, the second file (n = 1)
            ' covers 360000 to 720000, and both ends are inclusive.
            intStartPoint(intFileCount) = intFileCount * cintMaxLogData
            intEndPoint(intFileCount) = intStartPoint(intFileCount) + cintMaxLogData
            intFileCount += 1

            Return (strFileName)
        End Function

        ''' <summary>
        ''' Returns an empty string for an index at or beyond the file count.
        ''' </summary>
        Public Function GetFileName(ByVal intCurrentNo As Integer) As String

            If intCurrentNo < intFileCount Then
                Return strAutoFileName(intCurrentNo)
            End If

            Return ("")
        End Function

        Public Function GetMaxFileCount() As Integer
            Return (intFileCount)
        End Function

        ''' <summary>
        ''' Returns the first file whose range contains intPoint. Because ranges share their end
        ''' points, point 360000 resolves to file 0. If no file matches, the result is an empty
        ''' string.
        ''' </summary>
        Public Function GetPointToFileName(ByVal intPoint As Integer) As String
            Dim intIndex As Integer

            For intIndex = 0 To intFileCount - 1
                If intStartPoint(intIndex) <= intPoint And intPoint <= intEndPoint(intIndex) Then
                    Return strAutoFileName(intIndex)
                End If
            Next intIndex

            Return ("")
        End Function

        ''' <summary>
        ''' The arrays are left with one empty element each while the count is 0, so the next
        ''' AddFileName overwrites index 0.
        ''' </summary>
        Public Sub AllClear()
            intFileCount = 0
            ReDim strAutoFileName(intFileCount)
            ReDim intStartPoint(intFileCount)
            ReDim intEndPoint(intFileCount)
            intFileCount = 0
        End Sub

    End Class

    ''' <summary>
    ''' Per-gauge device settings with their field defaults. The header and version fields are
    ''' filled from the running assembly when an instance is created, so a stored record carries the
    ''' version of the build that wrote it.
    ''' </summary>
    <Serializable()> _
    Public Class Settings
        '
        Public strHeader As String = cstrNonoViewSettingsHeader
        ''' <summary>
        ''' These initializers run for every new instance, including one created during
        ''' deserialization.
        ''' </summary>
        Public intMajorVersion As Integer = My.Application.Info.Version.Major
        Public intMinorVersion As Integer = My.Application.Info.Version.Minor
        Public shtMajorRevision As Short = My.Application.Info.Version.MajorRevision
        Public shtMinorRevision As Short = My.Application.Info.Version.MinorRevision
        '
        Public intTGVer As Integer = -1 '&H1010000
        Public blnIsEmission As Boolean = False ' Or Not
        Public bytUnit As Byte = 0
        Public shtToughModeTemp As Short = 0 'PRE_1.1
        Public dblSP1AtackPoint As Double = 0
        Public dblSP1ReleasePoint As Double = 0
        Public dblSP2AtackPoint As Double = 0
        Public dblSP2ReleasePoint As Double = 0
        Public dbloldSP1AtackPoint As Double
        Public dbloldSP1ReleasePoint As Double
        Public dbloldSP2AtackPoint As Double
        Public dbloldSP2ReleasePoint As Double
        Public bytGas As Byte = 0
        Public dblIon As Double = 0
        Public dblPirani As Double = 0
        Public strName As String = ""
        Public shtEmission As Short
        Public bytAnalog As Byte = 0 'Analog1
        Public bytAnalog2 As Byte = 0
        Public bytDischargeTrigger As Byte = 0
        Public shtDispAngle As Short = 0
        Public shtLog As Short = 0 'PRE_1.1
        Public bytDegas As Byte = 0 'PRE_1.3
        Public bytSensor As Byte = 0
        Public bytCombination As Byte = 0
        Public bytCombinationType As Byte = 0
        Public dblCombiLinFullscale As Double = 10
        Public dblCombiLogParameter As Double = 3.572
        Public dblCombiLogmultiplier As Double = 0.778
        Public bytSP2Signal As Byte
        Public bytSP2Logic As Byte
        Public dblTempSensorAdjust As Double = 0 '°C
        Public dblFullScaleAdjust As Double = 1.0
        Public dblZeroOffsetAdjust As Double = 0.2
        Public bytMeasureControl As Byte = 0 '0:Auto=1:User
        Public bytAverageNumberIndex As Byte = 0
        Public shtAverageNumberUser As Integer = 1  'Ver.4.0.0.0
        Public intBaudRate As Integer  'Ver.4.0.0.0
        Public dblUserSensitivity As Double = 1.0   'Ver.4.0.0.0
        Public dblFactrySensitivity As Double       'Ver.4.0.0.0
        Public bytMeasON As Byte = 0
        Public dblUserSensitivityFil1 As Double = -1.0
        Public dblUserSensitivityFil2 As Double = -1.0
        Public bytFilamentSP1 As Byte = 9
        Public bytFilamentSP2 As Byte = 9
    End Class

    ''' <summary>
    ''' Restricts binary deserialization in LoadLogFile to the two record types the log file holds.
    ''' </summary>
    Private NotInheritable Class LogFileBinder
        Inherits SerializationBinder

        ''' <summary>
        ''' Types are matched by full name only, and the assembly name is ignored.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(GraphDatas).FullName Then
                Return GetType(GraphDatas)
            End If
            If typeName = GetType(FusenDatas).FullName Then
                Return GetType(FusenDatas)
            End If
            ' Any other type name throws, and LoadLogFile's error handler turns that into a False
            ' result.
            Throw New SerializationException(typeName)
        End Function
    End Class

#Region "Presure Value Convert"
    ''' <summary>
    ''' 760 / 101325 Torr per pascal, from the standard atmosphere. For example, 100 Pa becomes
    ''' about 0.750 Torr.
    ''' </summary>
    Public Function Pascal2Torr(ByVal dblPascal As Double) As Double
        Return (0.007500616827041697 * dblPascal)
    End Function

    Public Function Pascal2MBar(ByVal dblPascal As Double) As Double
        Return (dblPascal / 100.0)
    End Function

    ''' <summary>
    ''' 101325 / 760 Pa per Torr, so 1 Torr is about 133.32 Pa.
    ''' </summary>
    Public Function Torr2Pascal(ByVal dblTorr As Double) As Double
        Return (133.32236842105263 * dblTorr)
    End Function

    Public Function Torr2MBar(ByVal dblTorr As Double) As Double
        Return (1.3332236842105263 * dblTorr)
    End Function

    Public Function MBar2Pascal(ByVal dblMBar As Double) As Double
        Return (100.0 * dblMBar)
    End Function

    Public Function MBar2Torr(ByVal dblMBar As Double) As Double
        Return (0.7500616827041697 * dblMBar)
    End Function

    ''' <summary>
    ''' Joins the mantissa and exponent controls into text such as "1.5E-3" and lets implicit
    ''' conversion turn it into 0.0015.
    ''' </summary>
    Public Function SaveARPoint(ByRef nudARM As NumericUpDown, ByVal nudARE As NumericUpDown) As Double
        Return (CStr(nudARM.Value) & "E" & CStr(nudARE.Value))
    End Function

    ''' <summary>
    ''' The high 16 bits of intConvert give the source unit and the low bits the target, using the
    ''' ePressureUnit codes 0 = Pa, 1 = Torr and 2 = mbar. For example, &amp;H10002 converts Torr to
    ''' mbar and 2 converts Pa to mbar. A same-unit or unknown code returns the value unchanged.
    ''' </summary>
    Public Function ConvertARPoint(ByVal dblARPoint As Double, ByVal intConvert As Integer) As Double
        Select Case intConvert
            Case 1
                Return (Pascal2Torr(dblARPoint))
            Case 2
                Return (Pascal2MBar(dblARPoint))
            Case &H10000
                Return (Torr2Pascal(dblARPoint))
            Case &H10002
                Return (Torr2MBar(dblARPoint))
            Case &H20000
                Return (MBar2Pascal(dblARPoint))
            Case &H20001
                Return (MBar2Torr(dblARPoint))
            Case Else
        End Select
        Return (dblARPoint)
    End Function

    ''' <summary>
    ''' Splits a value into the mantissa and exponent controls, clamping each one to its control's
    ''' range.
    ''' </summary>
    Public Sub LoadARPoint(ByRef nudARM As NumericUpDown, ByVal nudARE As NumericUpDown, ByVal dblARPoint As Double)
        Dim strARPoint As String
        Dim astrARPoint() As String
        '
        strARPoint = Format(dblARPoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        If UBound(astrARPoint) = 1 Then
            ' A mantissa outside the control's range is set to the nearer limit instead of raising
            ' an error on assignment.
            If CDec(astrARPoint(0)) > nudARM.Maximum Or CDec(astrARPoint(0)) < nudARM.Minimum Then
                If CDec(astrARPoint(0)) > nudARM.Maximum Then
                    nudARM.Value = nudARM.Maximum
                Else
                    nudARM.Value = nudARM.Minimum
                End If
            Else
                nudARM.Value = CDec(astrARPoint(0))
            End If
            '
            If CDec(astrARPoint(1)) > nudARE.Maximum Or CDec(astrARPoint(1)) < nudARE.Minimum Then
                ' When the exponent is out of range, both controls go to the same extreme, so the
                ' shown value sits at the end of the range rather than mixing a clamped exponent
                ' with the original mantissa.
                If CDec(astrARPoint(1)) > nudARE.Maximum Then
                    nudARM.Value = nudARM.Maximum
                    nudARE.Value = nudARE.Maximum
                Else
                    nudARM.Value = nudARM.Minimum
                    nudARE.Value = nudARE.Minimum
                End If
            Else
                nudARE.Value = CDec(astrARPoint(1))
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns uppercase hex, left-padded with zeros to intLength and cut to the rightmost
    ''' intLength digits. For example, -1 with 8 gives "FFFFFFFF", 255 with 4 gives "00FF", and
    ''' &amp;H12345 with 4 gives "2345". With intLength 0 the digits are returned unpadded.
    ''' </summary>
    Public Function IntToHexString(ByVal intValue As Integer, Optional ByVal intLength As Integer = 0) As String
        Dim strValue As String

        '値取得
        strValue = Hex$(intValue)

        If intLength > 0 Then
            ' Padding with intLength zeros first guarantees that the Substring below always has
            ' enough characters to take.
            strValue = New String("0"c, intLength) & strValue

            '最終桁から[_intLength]取得
            strValue = strValue.Substring(strValue.Length - intLength, intLength)
        End If

        Return strValue
    End Function

    ''' <summary>
    ''' Copies the timer value and the four port names into application settings and saves them.
    ''' </summary>
    Public Sub SaveMySettings()
        My.Settings.intPressTimer = gintPressTimer
        '
        My.Settings.strCommPort01 = gastrCommPort(0)
        My.Settings.strCommPort02 = gastrCommPort(1)
        My.Settings.strCommPort03 = gastrCommPort(2)
        My.Settings.strCommPort04 = gastrCommPort(3)
        '
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Reloading first makes the globals reflect the stored settings rather than any unsaved values
    ''' in memory.
    ''' </summary>
    Public Sub LoadMySettings()
        My.Settings.Reload()
        gintPressTimer = My.Settings.intPressTimer
        '
        gastrCommPort(0) = My.Settings.strCommPort01
        gastrCommPort(1) = My.Settings.strCommPort02
        gastrCommPort(2) = My.Settings.strCommPort03
        gastrCommPort(3) = My.Settings.strCommPort04
    End Sub

    'Ver 6.0.0.0 XMLリード
    Public Function LoadLogFileXML(ByVal strFileName As String, ByRef udtLogDatas As GraphDatas) As Boolean
        ' Any exception, including a missing file or malformed XML, jumps to the handler and
        ' returns False.
        On Error GoTo LoadLogFileError
        '
        Dim fs As New FileStream(strFileName, FileMode.Open, FileAccess.Read)
        Dim serializer As New XmlSerializer(GetType(GraphDatas))
        Dim xmlSettings As New XmlReaderSettings
        ' DTD processing is turned off and no resolver is given, so the reader fetches no external
        ' resources while loading.
        xmlSettings.DtdProcessing = DtdProcessing.Prohibit
        xmlSettings.XmlResolver = Nothing
        ' The sample tables come back through the Xml property setters, which replace the arrays
        ' sized by the parameterless constructor.
        udtLogDatas = CType(serializer.Deserialize(XmlReader.Create(fs, xmlSettings)), GraphDatas)
        fs.Close()
        Return (True)
        '
LoadLogFileError:
        If Not IsNothing(fs) Then fs.Close()
        Return (False)
    End Function

    'Ver 6.0.0.0 XMLセーブ
    Public Function SaveLogFileXML(ByVal strFileName As String, ByRef udtLogDatas As GraphDatas) As Boolean
        ' Any failure to create or write the file returns False.
        On Error GoTo SaveLogFileError
        '
        Dim fs As New FileStream(strFileName, FileMode.Create, FileAccess.Write)
        Dim serializer As New XmlSerializer(GetType(GraphDatas))
        ' Writes the public fields and the four Xml properties. The two-dimensional fields
        ' themselves are skipped because of XmlIgnore.
        serializer.Serialize(fs, udtLogDatas)
        fs.Close()
        Return (True)
        '
SaveLogFileError:
        If Not IsNothing(fs) Then fs.Close()
        Return (False)
    End Function

    ''' <summary>
    ''' Parses a file written by the SaveFile_AutoSave routines back into udtGraphData and udtMemo.
    ''' The result is a bit set: 1 bad header, 2 version too new or unreadable, 4 unit, 8 start, 16
    ''' step, 32 count. cintInvalidPosition is added on an exception, and 0 means a clean load.
    ''' </summary>
    Public Function LoadFile_AutoSave(ByVal strFileName As String, ByRef udtGraphData As GraphDatas, ByRef udtMemo As FusenDatas) As Integer
        On Error GoTo LoadError

        Dim astrPress(cintMaxGraphNo - 1) As String
        Dim aintStatus(cintMaxGraphNo - 1) As Integer
        Dim intValue As Integer
        Dim intVersionLines As Integer
        Dim intNo As Integer
        Dim intStatus As Integer
        Dim srFileStream As StreamReader
        Dim strValue As String
        Dim strItems() As String
        '
        LoadFile_AutoSave = 0
        '
        udtGraphData.ClearPressData()
        ' Both targets are reset first, so a partial load leaves only what was read.
        udtMemo.AllClear()

        ' Encoding 0 is the system's default ANSI code page, the same one the writers use.
        srFileStream = New StreamReader(strFileName, Encoding.GetEncoding(0))
        ' A wrong first line aborts with bit 1 before anything else is read.
        If StrComp(srFileStream.ReadLine(), cstrNonoViewAutoSaveFileHeader) <> 0 Then
            srFileStream.Close()
            Return (LoadFile_AutoSave Or 1)
        End If
        '
        strValue = srFileStream.ReadLine()
        ' intVersionLines counts the version lines consumed, so ReadEnd can skip exactly the rest.
        intVersionLines += 1
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 2
            GoTo ReadEnd
        End If
        intValue = CInt(strValue)
        ' Select Case takes the first matching case, so a file major of exactly 2 continues even
        ' when it differs from the running major. A higher major sets bit 2 and a lower one skips
        ' the remaining checks without a flag. The three checks below follow the same pattern for
        ' minor 0 and revisions 1 and 0.
        Select Case intValue
            Case 2
                'No act
            Case Is > My.Application.Info.Version.Major
                LoadFile_AutoSave = LoadFile_AutoSave Or 2
                GoTo ReadEnd
            Case Is < My.Application.Info.Version.Major
                GoTo ReadEnd
        End Select
        strValue = srFileStream.ReadLine()
        intVersionLines += 1
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 2
            GoTo ReadEnd
        End If
        intValue = CInt(strValue)
        Select Case intValue
            Case 0
                'No act
            Case Is > My.Application.Info.Version.Minor
                LoadFile_AutoSave = LoadFile_AutoSave Or 2
                GoTo ReadEnd
            Case Is < My.Application.Info.Version.Minor
                GoTo ReadEnd
        End Select
        strValue = srFileStream.ReadLine()
        intVersionLines += 1
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 2
            GoTo ReadEnd
        End If
        intValue = CInt(strValue)
        Select Case intValue
            Case 1
                'No act
            Case Is > My.Application.Info.Version.MajorRevision
                LoadFile_AutoSave = LoadFile_AutoSave Or 2
                GoTo ReadEnd
            Case Is < My.Application.Info.Version.MajorRevision
                GoTo ReadEnd
        End Select
        strValue = srFileStream.ReadLine()
        intVersionLines += 1
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 2
            GoTo ReadEnd
        End If
        intValue = CInt(strValue)
        Select Case intValue
            Case 0
                'No act
            Case Is > My.Application.Info.Version.MinorRevision
                LoadFile_AutoSave = LoadFile_AutoSave Or 2
            Case Is < My.Application.Info.Version.MinorRevision
                GoTo ReadEnd
        End Select
ReadEnd:
        ' A version check that jumps here early leaves the rest of the four version lines unread.
        For intVersionLines = intVersionLines To 3
            ' If the major check jumps away after one line, the count is 1, so the loop reads
            ' three more lines; after all four, the count is 4 and the loop does nothing.
            srFileStream.ReadLine()
        Next
        '
        strValue = srFileStream.ReadLine()
        ' Only the codes 0, 1 and 2 are accepted. Anything else sets bit 4 and falls back to Pa.
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 4
            udtGraphData.bytUnit = ePressureUnit.Pa
        Else
            intValue = CInt(strValue)
            Select Case intValue
                Case ePressureUnit.Pa, ePressureUnit.Torr, ePressureUnit.mbar
                    udtGraphData.bytUnit = CByte(intValue)
                Case Else
                    LoadFile_AutoSave = LoadFile_AutoSave Or 4
                    udtGraphData.bytUnit = ePressureUnit.Pa
            End Select
        End If
        '
        strValue = srFileStream.ReadLine()
        ' A non-numeric start point sets bit 8 and uses 0.
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 8
            udtGraphData.intStartX = 0
        Else
            intValue = CInt(strValue)
            udtGraphData.intStartX = intValue
        End If
        '
        strValue = srFileStream.ReadLine()
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 16
            udtGraphData.intIncreaseX = 1
        Else
            intValue = CInt(strValue)
            ' A zero or negative step is replaced by 1 without setting a flag; only non-numeric
            ' text sets bit 16.
            If intValue <= 0 Then
                udtGraphData.intIncreaseX = 1
            Else
                udtGraphData.intIncreaseX = intValue
            End If
        End If
        '
        strValue = srFileStream.ReadLine()
        ' This is the stored intMaxIndex line. Non-numeric text makes the CInt below throw, which
        ' ends the load through LoadError.
        If Not IsNumeric(strValue) Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 32
        End If
        intValue = CInt(strValue)
        ' Bit 32 is set when the file's table is larger than the one being loaded into. Loading
        ' goes on, and AddPressString slides the window as it fills.
        If udtGraphData.intMaxIndex < intValue Then
            LoadFile_AutoSave = LoadFile_AutoSave Or 32
        Else
            'No act
        End If
        '
        strValue = srFileStream.ReadLine()
        ' These lines skip the stored count and the attack-point and release-point lines written
        ' by SaveFile_AutoSave_Initialize; their values are not restored.
        strValue = srFileStream.ReadLine()
        strValue = srFileStream.ReadLine()

        ' This skips the fixed text line that ends the header.
        strValue = srFileStream.ReadLine()
        Do While Not srFileStream.EndOfStream
            strValue = srFileStream.ReadLine()
            strItems = Split(strValue, ",")
            ' Memo records start with DEL or INS, followed by the point and, for INS, the text, Y
            ' position and color. Inside the text, tabs stand for commas.
            If strItems(0) = "DEL" Then
                udtMemo.DelMemo(CInt(strItems(1)))
            ElseIf strItems(0) = "INS" Then
                ' Restores the commas that SaveFile_AutoSave_AddFusen replaced with tabs before
                ' splitting.
                strValue = strItems(2).Replace(vbTab, ",")
                udtMemo.SetMemo(CInt(strItems(1)), strValue, CDbl(strItems(3)), CInt(strItems(4)))
            Else
                '
                If UBound(strItems) < 7 Then
                    Continue Do
                End If
                '
                For intNo = 0 To cintMaxGraphNo - 1
                    astrPress(intNo) = Trim(strItems(intNo * 2 + 0))
                    ' Statuses are parsed as hex, so "FFFFFFFF" becomes -1. Unparsable text
                    ' becomes cintInvalidStatus.
                    If Int32.TryParse(Trim(strItems(intNo * 2 + 1)), Globalization.NumberStyles.HexNumber, Nothing, intStatus) Then
                        aintStatus(intNo) = intStatus
                    Else
                        aintStatus(intNo) = cintInvalidStatus
                    End If
                Next intNo
                '

                udtGraphData.AddPressString(astrPress, aintStatus)
            End If
        Loop
        If Not IsNothing(srFileStream) Then
            srFileStream.Close()
            srFileStream.Dispose()
            srFileStream = Nothing
        End If

        Return (LoadFile_AutoSave)

        '
LoadError:
        If Not IsNothing(srFileStream) Then
            srFileStream.Close()
            srFileStream.Dispose()
            srFileStream = Nothing
        End If
        ' Flags already gathered are kept, and ORing in the sign bit makes the result negative.
        Return (LoadFile_AutoSave Or cintInvalidPosition)
    End Function

    Public Function SaveFile_AutoSave_Initialize(ByRef udtGraphData As GraphDatas) As Boolean
        On Error GoTo SavePressError
        '
        Dim swFileStream As StreamWriter
        Dim intIndex As Integer
        '
        swFileStream = New StreamWriter(gstrAutoSaveFileName, True, Encoding.GetEncoding(0))

        ' Appends the header block that LoadFile_AutoSave expects: header line, four version
        ' lines, unit, start, step, table size, count, a line of attack points, a line of release
        ' points and a fixed text line, in that order.
        swFileStream.WriteLine(cstrNonoViewAutoSaveFileHeader)
        swFileStream.WriteLine(udtGraphData.intMajorVersion)
        swFileStream.WriteLine(udtGraphData.intMinorVersion)
        swFileStream.WriteLine(udtGraphData.shtMajorRevision)
        swFileStream.WriteLine(udtGraphData.shtMinorRevision)
        swFileStream.WriteLine(udtGraphData.bytUnit)
        swFileStream.WriteLine(udtGraphData.intStartX)
        swFileStream.WriteLine(udtGraphData.intIncreaseX)
        swFileStream.WriteLine(udtGraphData.intMaxIndex)
        swFileStream.WriteLine(udtGraphData.intNumber)
        '
        For intIndex = 0 To UBound(udtGraphData.aastrAPoint)
            ' Each gauge adds three columns, and a comma before every gauge after the first keeps
            ' all twelve fields in one line.
            If intIndex <> 0 Then
                swFileStream.Write(",")
            End If
            ' Right(Space(10) & s, 10) right-aligns in a 10-character column. For example,
            ' "1.23E-03" becomes "  1.23E-03", and longer text keeps only its last ten characters.
            Call swFileStream.Write(Right(Space(10) & udtGraphData.aastrAPoint(intIndex, 0), 10))
            Call swFileStream.Write(",")
            Call swFileStream.Write(Right(Space(10) & udtGraphData.aastrAPoint(intIndex, 1), 10))
            Call swFileStream.Write(",")
            Call swFileStream.Write(Right(Space(10) & udtGraphData.aastrAPoint(intIndex, 2), 10)) '4(jag 2)連対応 2017/11/30
        Next intIndex
        swFileStream.WriteLine()
        For intIndex = 0 To UBound(udtGraphData.aastrAPoint)
            If intIndex <> 0 Then
                swFileStream.Write(",")
            End If
            Call swFileStream.Write(Right(Space(10) & udtGraphData.aastrRPoint(intIndex, 0), 10))
            Call swFileStream.Write(",")
            Call swFileStream.Write(Right(Space(10) & udtGraphData.aastrRPoint(intIndex, 1), 10))
            Call swFileStream.Write(",")
            Call swFileStream.Write(Right(Space(10) & udtGraphData.aastrRPoint(intIndex, 2), 10)) '4(jag 2)連対応 2017/11/30
        Next intIndex
        swFileStream.WriteLine()
        ' The loader discards this line unread, so only its position matters.
        swFileStream.WriteLine("L'homme n'est qu'un roseau, le plus faible de la nature ; mais c'est un roseau pensant.")

        If Not IsNothing(swFileStream) Then
            swFileStream.Flush()
            swFileStream.Close()
            swFileStream.Dispose()
            swFileStream = Nothing
        End If

        Return (True)
        '
SavePressError:
        If Not IsNothing(swFileStream) Then
            swFileStream.Flush()
            swFileStream.Close()
            swFileStream.Dispose()
            swFileStream = Nothing
        End If
        Return (False)
    End Function

    ''' <summary>
    ''' Appends one data line in the layout LoadFile_AutoSave reads. The file is opened and closed
    ''' on every call, so each sample reaches disk before the next.
    ''' </summary>
    Public Function SaveFile_AutoSave_AddData(ByVal astrPress() As String, ByVal aintStatus() As Integer) As Boolean
        On Error GoTo SavePressError
        '
        Dim swFileStream As StreamWriter
        Dim intIndex As Integer
        '
        swFileStream = New StreamWriter(gstrAutoSaveFileName, True, Encoding.GetEncoding(0))

        ' Mismatched arrays return False after the file has been opened; the file may be created,
        ' but nothing is written.
        If UBound(astrPress) <> UBound(aintStatus) Then
            swFileStream.Close()
            Return (False)
        End If

        For intIndex = 0 To UBound(astrPress)
            If intIndex <> 0 Then
                swFileStream.Write(",")
            End If
            ' Writes the value in a 10-character column and the status as two spaces plus exactly
            ' 8 hex digits, so -1 becomes "  FFFFFFFF". Loading trims the spaces again.
            Call swFileStream.Write(Right(Space(10) & astrPress(intIndex), 10))
            Call swFileStream.Write(",")
            Call swFileStream.Write(Space(2) & Right("00000000" & Hex(aintStatus(intIndex)), 8))
        Next intIndex
        swFileStream.WriteLine()

        If Not IsNothing(swFileStream) Then
            swFileStream.Flush()
            swFileStream.Close()
            swFileStream.Dispose()
            swFileStream = Nothing
        End If

        Return (True)
        '
SavePressError:
        If Not IsNothing(swFileStream) Then
            swFileStream.Flush()
            swFileStream.Close()
            swFileStream.Dispose()
            swFileStream = Nothing
        End If
        Return (False)
    End Function

    ''' <summary>
    ''' Appends a memo record to strFileName. intAction 1 writes INS, and any other value writes DEL
    ''' with the same fields. The loader uses only the point of a DEL record.
    ''' </summary>
    Public Function SaveFile_AutoSave_AddFusen(ByVal strFileName As String, ByVal intAction As Integer, ByVal intPoint As Integer, ByVal strMemo As String, ByVal dblYPos As Double, ByVal intFntClr As Integer) As Boolean
        On Error GoTo SavePressError
        '
        Dim swFileStream As StreamWriter
        Dim strValue As String
        '
        strValue = strMemo.Replace(",", Chr(Keys.Tab))

        ' Commas in the memo were swapped for tabs just above, so splitting on commas at load time
        ' keeps the text in a single item.
        swFileStream = New StreamWriter(strFileName, True, Encoding.GetEncoding(0))

        If intAction = 1 Then
            swFileStream.Write("INS")
        Else
            swFileStream.Write("DEL")
        End If
        swFileStream.Write(",")
        swFileStream.Write(CStr(intPoint))
        swFileStream.Write(",")
        swFileStream.Write(strValue)
        swFileStream.Write(",")
        ' The Y position is written as Decimal and read back with CDbl.
        swFileStream.Write(CDec(dblYPos))
        swFileStream.Write(",")
        swFileStream.Write(CStr(intFntClr))
        swFileStream.WriteLine()

        If Not IsNothing(swFileStream) Then
            swFileStream.Flush()
            swFileStream.Close()
            swFileStream.Dispose()
            swFileStream = Nothing
        End If

        Return (True)
        '
SavePressError:
        If Not IsNothing(swFileStream) Then
            swFileStream.Flush()
            swFileStream.Close()
            swFileStream.Dispose()
            swFileStream = Nothing
        End If
        Return (False)
    End Function

    ''' <summary>
    ''' Writes one record per filled slot with Visual Basic's Write and WriteLine, which quote
    ''' strings and separate items with commas. Each record holds the absolute point, value and
    ''' 8-digit hex status for each of the four gauges, then the memo text or an empty string.
    ''' </summary>
    Public Function WriteLogFile(ByVal strFileName As String, ByRef udtLogDatas As GraphDatas, ByRef udtFusenDatas As FusenDatas, Optional ByVal intOpenMode As OpenMode = OpenMode.Output) As Boolean
        On Error GoTo WriteLogFileError
        '
        Dim strMemo As String = ""
        Dim intFileID As Integer
        Dim intPoint As Integer
        '
        intFileID = FreeFile()

        'PRE_1.3.1.7
        FileOpen(intFileID, strFileName, intOpenMode, OpenAccess.Write)
        ' The range stops at intNumber - 1, so only slots that have been appended are written.
        For intPoint = 0 To udtLogDatas.intNumber - 1
            Write(intFileID, CStr(intPoint + udtLogDatas.intStartX))
            Write(intFileID, udtLogDatas.GetPressString(0, intPoint))
            Write(intFileID, IntToHexString(udtLogDatas.GetStatus(0, intPoint), 8)) 'PRE_1.3.0.2
            Write(intFileID, udtLogDatas.GetPressString(1, intPoint))
            Write(intFileID, IntToHexString(udtLogDatas.GetStatus(1, intPoint), 8)) 'PRE_1.3.0.2
            Write(intFileID, udtLogDatas.GetPressString(2, intPoint))
            Write(intFileID, IntToHexString(udtLogDatas.GetStatus(2, intPoint), 8)) 'PRE_1.3.0.2
            Write(intFileID, udtLogDatas.GetPressString(3, intPoint))
            Write(intFileID, IntToHexString(udtLogDatas.GetStatus(3, intPoint), 8)) 'PRE_1.3.0.2
            ' Memos are keyed by absolute point. For example, with intStartX 60, slot 0 looks up
            ' the memo at point 60.
            If udtFusenDatas.GetMemo(intPoint + udtLogDatas.intStartX, strMemo) Then
                WriteLine(intFileID, strMemo)
            Else
                WriteLine(intFileID, "")
            End If
        Next intPoint
        FileClose(intFileID)

        Return (True)
        '
WriteLogFileError:
        ' On failure the file number is closed and False is returned, whatever has already been
        ' written.
        FileClose(intFileID)
        Return (False)
    End Function

    ''' <summary>
    ''' A Font cannot be changed in place, so a new one is built from the label's family and style
    ''' at the new size.
    ''' </summary>
    Public Sub ChangeFontSize(ByRef lblLabel As Label, ByVal sngFontSize As Single)

        lblLabel.Font = New Font(lblLabel.Font.FontFamily, sngFontSize, lblLabel.Font.Style)

    End Sub

    'PRE_1.1 start
    'PRE_1.2 fusen functions start
    'PRE_1.3.0.2 start
    Public Function LoadLogFile(ByVal strFileName As String, ByRef udtLogDatas As GraphDatas, ByRef udtFusenDatas As FusenDatas) As Boolean
        ' Any failure, including a type the binder rejects, returns False.
        On Error GoTo LoadLogFileError
        '
        Dim BinFormt As BinaryFormatter
        Dim fs As FileStream

        fs = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
        BinFormt = New BinaryFormatter    'Version 6.0.0.0
        BinFormt.Binder = New LogFileBinder
        ' The binder limits which types this stream may produce.
        udtLogDatas = CType(BinFormt.Deserialize(fs), GraphDatas)

        'Fusen Init
        udtFusenDatas.AllClear()

        'Load Fusendatas
        If udtLogDatas.intMajorVersion > 2 Then
            ' The memo record follows the graph record in the same stream, as SaveLogFile writes
            ' it. It is read only when the stored major version is above 2; otherwise the memo
            ' pool stays as just cleared.
            udtFusenDatas = CType(BinFormt.Deserialize(fs), FusenDatas)
        End If
        fs.Close()

        Return (True)
        '
LoadLogFileError:
        If Not IsNothing(fs) Then fs.Close()
        Return (False)
    End Function

    Public Function SaveLogFile(ByVal strFileName As String, ByRef udtLogDatas As GraphDatas, ByRef udtFusenDatas As FusenDatas) As Boolean
        On Error GoTo SaveLogFileError
        '
        Dim Bin As BinaryFormatter
        Dim fs As FileStream

        fs = New FileStream(strFileName, FileMode.Create, FileAccess.Write)
        Bin = New BinaryFormatter  'Version 6.0.0.0

        ' The order matters: graph data first, then memos, matching the reads in LoadLogFile.
        Bin.Serialize(fs, udtLogDatas)
        Bin.Serialize(fs, udtFusenDatas) 'Ver 5.0.0.0
        fs.Close()

        Return (True)
        '
SaveLogFileError:
        Return (False)
    End Function

    <STAThread()> _
    Public Sub Main(ByVal astrArgv() As String)
        Dim intPara As Integer
        Dim blnPortEnable As Boolean
        '
        Call LoadMySettings()

        'Port Enable/Disable Check
        For intPara = 0 To cintMaxGraphNo - 1
            ' Only an empty name or the literal "(NO USE)" disables a gauge.
            blnPortEnable = gastrCommPort(intPara) <> "" And gastrCommPort(intPara) <> "(NO USE)"
            If blnPortEnable Then
                gaintGraphEnabled(intPara) = &HFFFFFFFF '-1
            Else
                gaintGraphEnabled(intPara) = 0
            End If

            'Load Setting
            gaudtSetting(intPara) = New Settings
        Next intPara

        ' This fixed file beside the executable is where the SaveFile_AutoSave routines write.
        gstrAutoSaveFileName = Path.Combine(Application.StartupPath, "NONOLOG.TXT")

        ' Every positive numeric argument is passed on as the timer interval, so the last one
        ' given wins.
        For intPara = LBound(astrArgv) To UBound(astrArgv)
            If IsNumeric(astrArgv(intPara)) Then
                If CInt(astrArgv(intPara)) > 0 Then
                    frmNonoView.ChangeTimerInterval(CInt(astrArgv(intPara)))
                End If
            End If
        Next

        ' The form's default instance runs here, the same instance whose timer the arguments above
        ' already changed.
        Application.Run(frmNonoView)

    End Sub

End Module
