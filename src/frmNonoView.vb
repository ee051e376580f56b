Imports System.Timers
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNonoView
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form releases its window handle and child controls even
        ' if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where managed objects
            ' such as the container may already be finalized, so they are touched only on an
            ' explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#Region "定数定義"

    '増減定数
    Private Const cintDevideXLines = 10
    'ラベルからeメータまでの距離(X方向)
    'ラベルからeメータまでの距離(Y方向・上)
    'ラベルからeメータまでの距離(Y方向・下)
    Private Const cintLabelXOffsetY2nd = 16
    'eメータからで値までの距離(X方向)
    Private Const cintLabelYOffsetX = 10
    'eメータからで値までの距離(Y方向)
    Private Const cintLabelYOffsetY = 10
    '名称欄の最大文字数
    Private Const cintLabelXMaxLength = 4
    '数値部分のフォントサイズ
    Private Const csngLabelFontSizePressValue = 40.0F
    '内部データ欄のフォントを大きくする倍率
    Private Const csngLabelFontSizeMagnification = 2.0F
    Private Const cIntReadTimeout As Integer = 360
#End Region

#Region "変数"


    ''' <summary>
    ''' Public, so other forms can change this limit while the graph is running.
    ''' </summary>
    Public mintMaxGraphData As Integer 'グラフのデータの最大数

    ''' <summary>
    ''' Public like mintMaxGraphData and can be set from outside this form.
    ''' </summary>
    Public mintSlideGraphData As Integer 'グラフのデータのスライド数

    Private mblnLogMode As Boolean 'ログモード

    ''' <summary>
    ''' Kept apart from mudtGraphDatas, so log data and live graph data are held in two separate
    ''' buffers.
    ''' </summary>
    Private mudtLogDatas As GraphDatas 'Logのグラフのデータ

    Private mudtGraphDatas As GraphDatas 'グラフのデータ

    ''' <summary>
    ''' A Boolean field starts as False, so drawing is on until this is set.
    ''' </summary>
    Private mblnNoDrawFlag As Boolean 'データの描画をしない

    ''' <summary>
    ''' Elapsed on this System.Timers.Timer fires on a thread-pool thread unless SynchronizingObject
    ''' is set, so any label, meter or graph update made from it must go through Invoke or
    ''' BeginInvoke on the form.
    ''' </summary>
    Private mtmrTimer As Timers.Timer 'タイマー

    '鉛筆オブジェクト

    'グラフの最大点
    Private mintGraphMaxY As Integer
    'グラフの最小点
    Private mintGraphMinY As Integer

    '再描画をするかどうか
    Private mblnRedrawFlag As Boolean

    '現在のズーム比率
    Private mintZoom As Integer

    '現在の表示モード
    Private mintViewMode As Integer

    '自動保存用ファイル情報
    Private mudtAutoSaveFileName As AutoSaveFileName

    '測定値の上にあるラベル

    '測定値の上に表示するメーター

    '選択した測定機器　描画開始位置座標　横　縦
    Private mintPressPosX As Integer
    Private mintPressPosY As Integer

    '選択した測定機器　描画サイズ　横　縦
    Private mintPressWidth As Integer
    Private mintPressHeight As Integer


    '測定機器の描画位置
    'ラベルの描画座標　横
    'ラベルの描画座標　縦

    'ラベルのフォントサイズ（要へる）

    'ALMの描画座標　横
    'ALMの描画座標　縦

    'ALMのフォントサイズ（要へる）


    'Tの描画座標　横
    'Tの描画座標　縦

    'Tのフォントサイズ（要へる）


    'Dの描画座標　横
    'Dの描画座標　縦

    'Dのフォントサイズ（要へる）


    '値の描画座標　横
    '値の描画座標　縦

    '値のフォントサイズ（要へる）


    'ALMの描画座標　横
    'ALMの描画座標　縦

    'ALMのフォントサイズ（要へる）

    'EMIの描画座標　横
    'EMIの描画座標　縦

    'EMIのフォントサイズ（要へる）

    'TMの描画座標　横
    'TMの描画座標　縦

    'TMのフォントサイズ（要へる）

    'DGSの描画座標　横
    'DGSの描画座標　縦

    'DGSのフォントサイズ（要へる）

    'SP1の描画座標　横
    'SP1の描画座標　縦

    'SP1のフォントサイズ（要へる）

    'SP2の描画座標　横
    'SP2の描画座標　縦

    'SP2のフォントサイズ（要へる）


    ''' <summary>
    ''' A single Byte rather than an array, unlike the last values and statuses around it.
    ''' </summary>
    Private mbytLastUnit As Byte '単位


    Private mintVersion As Integer '機器のバージョン情報

    '測定中かどうか
    '付箋のデータ
    Private mudtFusenDatas As FusenDatas

    '自動保存用一時ファイル情報
    Private mudtTempLogDatas As GraphDatas

#End Region

End Class
