' Stand-in for the vendor's ProgressBarAdv control (its packages need a paid licence key): a plain WinForms
' ProgressBar that holds the properties its designer sets.
Namespace Syncfusion.Windows.Forms.Tools

    Public Enum ProgressBarBackgroundStyles
        Solid
    End Enum

    Public Enum ProgressBarStyles
        WaitingGradient
    End Enum

    Public Class ProgressBarAdv
        Inherits ProgressBar
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' These properties are only stored: the bar draws as a plain WinForms ProgressBar, so
        ''' colours, gradients, segments, styles and custom text have no effect, unlike the vendor's
        ''' control.
        ''' </summary>
        Public Property BackGradientEndColor As Color
        Public Property BackGradientStartColor As Color
        Public Property BackgroundStyle As ProgressBarBackgroundStyles
        Public Property BackMultipleColors As Color()
        Public Property BackSegments As Boolean
        Public Property BackTubeEndColor As Color
        Public Property BackTubeStartColor As Color
        Public Property BorderColor As Color
        Public Property BorderStyle As BorderStyle
        Public Property CustomText As String
        Public Property CustomWaitingRender As Boolean
        Public Property FontColor As Color
        Public Property ForegroundImage As Image
        Public Property GradientEndColor As Color
        Public Property GradientStartColor As Color
        Public Property MultipleColors As Color()
        Public Property ProgressStyle As ProgressBarStyles
        Public Property SegmentWidth As Integer
        Public Property ThemesEnabled As Boolean
        Public Property TubeEndColor As Color
        Public Property TubeStartColor As Color
        Public Property WaitingGradientWidth As Integer

        ''' <summary>Advances the bar by its Step.</summary>
        Public Overloads Sub Increment()
            MyBase.Increment(Me.Step)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
