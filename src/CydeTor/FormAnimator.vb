Namespace CydeTor
''' <summary>
''' Slides a form in when it is shown and out when it closes, over the given milliseconds, by moving it from or to
''' one form's height away in the given direction. Managed WinForms code: no Windows DLL is called.
''' </summary>
Public Class FormAnimator

    Public Enum AnimationMethod
        Slide
    End Enum

    Public Enum AnimationDirection
        Up
        Down
    End Enum

    Private ReadOnly _form As Form
    Private ReadOnly _showDirection As AnimationDirection
    Private ReadOnly _hideDirection As AnimationDirection
    Private ReadOnly _duration As Integer

    Public Sub New(ByVal form As Form, ByVal method As AnimationMethod, ByVal showDirection As AnimationDirection, ByVal hideDirection As AnimationDirection, ByVal duration As Integer)
        _form = form
        _showDirection = showDirection
        _hideDirection = hideDirection
        _duration = duration
        AddHandler form.Shown, Sub() Slide(_showDirection, True)
        AddHandler form.FormClosing, Sub() Slide(_hideDirection, False)
    End Sub

    Private Sub Slide(ByVal direction As AnimationDirection, ByVal showing As Boolean)
        Dim restingTop As Integer = _form.Top
        Dim sign As Integer = If(direction = AnimationDirection.Down, 1, -1)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Dim done As Double
        Do
            done = Math.Min(1, clock.ElapsedMilliseconds / _duration)
            ' Showing ends at the resting place; hiding starts there.
            _form.Top = restingTop + CInt(sign * _form.Height * If(showing, done - 1, done))
            _form.Update()
            Threading.Thread.Sleep(10)
        Loop Until done >= 1
    End Sub

End Class
End Namespace
