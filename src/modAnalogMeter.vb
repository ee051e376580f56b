' Draws a semicircular meter with a 1 to 10 scale onto a PictureBox's bitmap, plus a red needle
' for a given value. SetParameters derives the dial center and radius from the box size, and
' DEG2Point turns a scale angle into a pixel point. The one-argument InitialAnalogMeter must run
' first to give the box a bitmap. Each needle draw repaints the whole dial before adding the
' needle, so the earlier needle disappears.
Option Explicit On
Imports System.Math
Module modAnalogMeter
	Public Const cintAnalogMeterBottomMargin As Integer = 18
	Public Const cintAnalogMeterRightLeftMargin As Integer = 20
	Public Const cintAnalogMeterGraduationLength As Integer = 4
	Public Const cintAnalogMeterGraduationLabelMargin As Integer = 12
	Public Const cintAnalogMeterValuePlus As Integer = 4
	Public Const cintAnalogMeterValueMinus As Integer = 16

	Public Function DEG2RAD(ByVal dblDegree As Double) As Double

		DEG2RAD = PI * dblDegree / 180

	End Function

	''' <summary>
	''' Angles run counterclockwise from the right. Y is subtracted because screen Y grows downward,
	''' and the results are rounded into the Integer point.
	''' </summary>
	Public Function DEG2Point(ByVal dblDegree As Double, ByVal O As Drawing.Point, _
		ByVal r As Integer) As Point

		Dim p As Point

		p.X = O.X + COS(DEG2RAD(dblDegree)) * r
		p.Y = O.Y - Sin(DEG2RAD(dblDegree)) * r

		DEG2Point = p

	End Function

	''' <summary>
	''' The center sits at mid-width, 18 pixels above the bottom, and the radius leaves 20 pixels on
	''' each side; a 200-pixel-wide box gives O.X = 100 and r = 80.
	''' </summary>
	Public Sub SetParameters(ByVal picImage As PictureBox, ByRef O As Point, ByRef r As Integer)

		O.X = picImage.Width / 2
		O.Y = picImage.Height - cintAnalogMeterBottomMargin
		r = O.X - cintAnalogMeterRightLeftMargin

	End Sub

	Public Sub InitialAnalogMeter(ByRef picImage As PictureBox)

		Dim imgBack As Drawing.Image, O As Drawing.Point, r As Integer

		Call SetParameters(picImage, O, r)

		imgBack = New Drawing.Bitmap(picImage.Width, picImage.Height)
		With picImage
			Dim imgOld As Drawing.Image
			imgOld = .Image
			.Image = imgBack
			' The old image is disposed only after the box already holds the new one.
			If Not IsNothing(imgOld) Then imgOld.Dispose()
		End With

		Call InitialAnalogMeter(picImage, O, r)

	End Sub

	Public Sub InitialAnalogMeter(ByRef picImage As PictureBox, ByVal O As Point, ByVal r As Integer)

		Dim g As Drawing.Graphics, x As Integer, p As Point
		Dim pen As Drawing.Pen, font As Drawing.Font, sf As Drawing.StringFormat

		' Recomputes O and r from the box, replacing the values the caller passed.
		Call SetParameters(picImage, O, r)

		g = Drawing.Graphics.FromImage(picImage.Image)
		' Cleared as a new bitmap starts, so that an earlier needle does not stay on the dial.
		g.Clear(Drawing.Color.Transparent)

		' èâä˙âªèàóù
		pen = New Drawing.Pen(Drawing.Color.Black)
		font = New Drawing.Font("MS UI Gothic", 12)
		sf = New Drawing.StringFormat
		With sf
			.Alignment = Drawing.StringAlignment.Center
			.LineAlignment = Drawing.StringAlignment.Center
		End With

		' âûì∫
		pen.Width = 2
		' GDI+ measures angles clockwise, so start 198 and sweep 144 cover math angles 162 down to
		' 18. These are marks 1 and 10 under 178 - 16x.
		g.DrawArc(pen, _
			O.X - r, O.Y - r, _
			2 * r, 2 * r, _
			200 - 2, 180 - 2 * 18)

		pen.Width = 1
		' Upper half-disc of radius 16 around the center, forming the needle hub.
		g.DrawPie(pen, _
			O.X - cintAnalogMeterValueMinus, O.Y - cintAnalogMeterValueMinus, _
			2 * cintAnalogMeterValueMinus, 2 * cintAnalogMeterValueMinus, _
			180, 180)

		pen.Width = 2
		For x = 1 To 10

			' ñ⁄êÁ
			g.DrawLine(pen, _
				DEG2Point(180 - 2 - 16 * x, O, r + cintAnalogMeterGraduationLength), _
				DEG2Point(180 - 2 - 16 * x, O, r - cintAnalogMeterGraduationLength))

			' ñ⁄êÁÉâÉxÉã
			p = DEG2Point(180 - 2 - 16 * x, O, r + cintAnalogMeterGraduationLabelMargin)
			g.DrawString(CStr(x), font, Drawing.Brushes.Black, p.X, p.Y, sf)

		Next x

		pen.Dispose()
		font.Dispose()
		sf.Dispose()

		g.Dispose()

	End Sub

	Public Sub DrawAnalogMeterValue(ByRef picImage As PictureBox, ByVal dblValue As Double)

		Dim p0 As Point, r As Integer

		Call SetParameters(picImage, p0, r)
		Call DrawAnalogMeterValue(picImage, dblValue, p0, r)

	End Sub

	Public Sub DrawAnalogMeterValue(ByRef picImage As PictureBox, ByVal dblValue As Double, _
		ByVal O As Point, ByVal r As Integer)

		Dim dblAngle As Double, g As Drawing.Graphics, pen As Drawing.Pen
		Dim p1 As Point, p2 As Point

		' Clamping keeps the needle on the arc; for example, 5.5 gives 178 - 88 = 90 degrees,
		' which points straight up.
		If dblValue < 1 Then dblValue = 1
		If dblValue > 10 Then dblValue = 10

		Call InitialAnalogMeter(picImage, O, r)
		pen = New Drawing.Pen(Drawing.Color.Red)
		pen.Width = 3

		' picImage.Image must already be set, because FromImage throws on Nothing.
		g = Drawing.Graphics.FromImage(picImage.Image)
		dblAngle = 180 - 2 - 16 * dblValue
		p1 = DEG2Point(dblAngle, O, r + cintAnalogMeterValuePlus)
		' The needle ends at the hub edge rather than at the center.
		p2 = DEG2Point(dblAngle, O, cintAnalogMeterValueMinus)
		g.DrawLine(pen, p1, p2)

		pen.Dispose()
		g.Dispose()

	End Sub

End Module
