Namespace Global.TiyoAnalogMeter

    ''' <summary>アナログメータ: modAnalogMeterで目盛りと針を描くPictureBox</summary>
    Public Class TiyoAnalogMeter
        Inherits PictureBox

        ''' <summary>
        ''' Last needle value, kept only so the getter can return it.
        ''' </summary>
        Private mdblValue As Double

        ''' <summary>針の値 (1～10)</summary>
        Public Property Value() As Double
            Get
                Return mdblValue
            End Get
            Set(ByVal dblValue As Double)
                mdblValue = dblValue
                ' Every set redraws, even when the value is unchanged: the meter is initialized
                ' first, then the needle is drawn at the new value.
                Call TGViewer.InitialAnalogMeter(Me)
                Call TGViewer.DrawAnalogMeterValue(Me, dblValue)
            End Set
        End Property

    End Class

End Namespace
