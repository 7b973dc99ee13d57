''' <summary>
''' A bitmap with its Graphics, and a custom coordinate window (CustomLeft, CustomTop, CustomWidth,
''' CustomHeight) mapped onto its pixels. A negative CustomHeight makes values grow upward.
''' </summary>
Public Class MyCanvas
    Public Mybmp As Bitmap
    Public MyGraphic As Graphics
    Public Width As Integer, Height As Integer
    Public CustomLeft As Double = 0, CustomTop As Double = 0
    Public CustomWidth As Double, CustomHeight As Double

    Public Sub New(ByVal Width As Integer, ByVal Height As Integer, ByVal BackColor As Color)
        ' A minimized window has no client area, but a bitmap needs at least one pixel.
        Me.Width = Math.Max(Width, 1)
        Me.Height = Math.Max(Height, 1)
        CustomWidth = Me.Width
        CustomHeight = Me.Height
        Mybmp = New Bitmap(Me.Width, Me.Height)
        MyGraphic = Graphics.FromImage(Mybmp)
        MyGraphic.Clear(BackColor)
    End Sub

    Public Function CXtoPix(ByVal X As Double) As Integer
        Return (X - CustomLeft) * Width / CustomWidth
    End Function

    Public Function CYtoPix(ByVal Y As Double) As Integer
        Return (Y - CustomTop) * Height / CustomHeight
    End Function

    Public Function CWtoPix(ByVal W As Double) As Integer
        Return Math.Abs(W * Width / CustomWidth)
    End Function

    Public Function CHtoPix(ByVal H As Double) As Integer
        Return Math.Abs(H * Height / CustomHeight)
    End Function

    Public Function PixToCX(ByVal X As Double) As Double
        Return X * CustomWidth / Width + CustomLeft
    End Function

    Public Function PixToCY(ByVal Y As Double) As Double
        Return Y * CustomHeight / Height + CustomTop
    End Function
End Class
