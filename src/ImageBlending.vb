Option Compare Text

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module ImageBlending

    ''' <summary>
    ''' Applies one BlendOperation to a rectangle of a destination image, in place. It reads a
    ''' rectangle of the same size from a source image.
    ''' </summary>
    Public Class ColorBlending


#Region "Enumerations"
        ''' <summary>
        ''' Members count up from SourceCopy = 1. BlendImages tests SourceCopy as the literal 1, so
        ''' renumbering this member breaks that case.
        ''' </summary>
        Enum BlendOperation
            SourceCopy = 1      'Copy Source to Destination
            ROP_MergePaint      'Invert Source and Merge with Destination
            ROP_NOTSourceErase  'Invert Destination and Merge with Source
            ROP_SourceAND       'Combine Source and Destination with bitwise AND
            ROP_SourceErase     'Remove Common Colors
            ROP_SourceInvert    'Combine Source and Destination with bitwise XOR
            ROP_SourcePaint     'Combine Source and Destination with bitwise OR
            Blend_Darken        'Choose Darker (Low Values)
            Blend_Multiply      'Multiply Colors (Always Darker)
            Blend_ColorBurn     'Color Burn 
            Blend_Lighten       'Choose Lighter (High Values)
            Blend_Screen        'Screen Blend (Always Lighter)
            Blend_ColorDodge    'Color Dodge
            Blend_Overlay       'Overlay Blending
            Blend_SoftLight     'Soft Light
            Blend_HardLight     'Hard Light
            Blend_PinLight      'Pin Light
            Blend_Difference    'Difference
            Blend_Exclusion     'Exclusion
            Blend_Hue           'Hue
            Blend_Saturation    'Saturation
            Blend_Color         'Color
            Blend_Luminosity    'Luminosity
        End Enum
#End Region

#Region "Custom Delegates"

        'Delegate for Process Channel 
        Private Delegate Function PerChannelProcessDelegate _
        (ByRef nSrc As Byte, ByRef nDst As Byte) As Byte

        'delegate for processing RGB
        Private Delegate Sub RGBProcessDelegate _
            (ByVal sR As Byte, ByVal sG As Byte, ByVal sB As Byte, ByRef dR As Byte, ByRef dG As Byte, ByRef dB As Byte)

#End Region

        '================================================================================
        'SUB:    BlendImages
        'DESCRPITION:
        '   This subroutine Blends two images together.  Each pixel's
        '   color is calculated based on its color and 
        '   transparency level (Alpha) and the color and Aplpha level of
        '   the pixel covering it. 
        ' 
        'PARAMETERS:
        '   destImage    -> Form.  Destination Image to be Drawn Upon (Bottom Image)
        '   destX        -> Single value.  Starting X Position of Draw, in Pixels 
        '   destY        -> Single value.  Starting Y Position of Draw, in Pixels     
        '   destWidth    -> Single value.  Width of Draw, in Pixels    
        '   destHeight   -> Single value.  Height of Draw, in Pixels    
        '   srcImage     -> Image.  Source Image Used for Drawing (Top Image)
        '   srcX         -> Single value.  Starting X Position in Source Image to Use to Draw 
        '   srcY         -> Single value.  Starting Y Position in Source Image to Use to Draw
        '   BlendOp      -> Enumerated Blend Mode and Raster OP Used for Blend
        '================================================================================
        Public Sub BlendImages(ByVal destImage As Image, ByVal destX As Integer, ByVal destY As Integer, ByVal destWidth As Integer, ByVal destHeight As Integer, ByVal srcImage As Image, ByVal srcX As Integer, ByVal srcY As Integer, ByVal BlendOp As BlendOperation)

            Dim Result As Bitmap = Nothing

            'Validation:
            If destImage Is Nothing Then Throw New Exception("Destination image must be provided")
            ' The requested area must lie inside the destination. Example: a 640-pixel-wide image
            ' with destX = 600 and destWidth = 50 needs 650 pixels and throws.
            If destImage.Width < (destX + destWidth) OrElse _
                destImage.Height < (destY + destHeight) Then _
                Throw New Exception("Destination image is smaller than requested dimentions")

            If srcImage Is Nothing Then Throw New Exception("Source image must be provided")
            ' The source rectangle takes its size from destWidth and destHeight, so the source
            ' needs at least that area from (srcX, srcY).
            If srcImage.Width < (srcX + destWidth) OrElse _
                srcImage.Height < (srcY + destHeight) Then _
                Throw New Exception("Source image is smaller than requested dimentions")
            ' Every mode's final output reaches destImage through this Graphics object.
            Dim Gr As Graphics = Graphics.FromImage(destImage)
            ' SourceCopy makes DrawImage replace the destination pixels instead of alpha-blending
            ' over them. Without it, the blended result would be composited a second time against
            ' the old pixels.
            Gr.CompositingMode = Drawing2D.CompositingMode.SourceCopy
            Select Case BlendOp
                ' The one branch that draws straight from the source and leaves Result as Nothing.
                Case BlendOperation.SourceCopy
                    Gr.DrawImage(srcImage, _
                        New Rectangle(destX, destY, destWidth, destHeight), _
                        srcX, srcY, destWidth, destHeight, GraphicsUnit.Pixel)
                ' Per-channel modes apply one byte function alike to the blue, green and red bytes
                ' of every pixel.
                Case BlendOperation.ROP_MergePaint
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf MergePaint)
                Case BlendOperation.ROP_NOTSourceErase
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf NOTSourceErase)
                Case BlendOperation.ROP_SourceAND
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf SourceAND)
                Case BlendOperation.ROP_SourceErase
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf SourceErase)
                Case BlendOperation.ROP_SourceInvert
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf SourceInvert)
                Case BlendOperation.ROP_SourcePaint
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf SourcePaint)
                Case BlendOperation.Blend_Darken
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendDarken)
                Case BlendOperation.Blend_Multiply
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendMultiply)
                Case BlendOperation.Blend_Screen
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendScreen)
                Case BlendOperation.Blend_Lighten
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendLighten)
                Case BlendOperation.Blend_HardLight
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendHardLight)
                Case BlendOperation.Blend_Difference
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendDifference)
                Case BlendOperation.Blend_PinLight
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendPinLight)
                Case BlendOperation.Blend_Overlay
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendOverlay)
                Case BlendOperation.Blend_Exclusion
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendExclusion)
                Case BlendOperation.Blend_SoftLight
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendSoftLight)
                Case BlendOperation.Blend_ColorBurn
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendColorBurn)
                Case BlendOperation.Blend_ColorDodge
                    Result = PerChannelProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendColorDodge)

                ' Hue, Saturation, Color and Luminosity need a pixel's three channels together for
                ' the HLS conversion, so they go through RGBProcess.
                Case BlendOperation.Blend_Hue
                    Result = RGBProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendHue)
                Case BlendOperation.Blend_Saturation
                    Result = RGBProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendSaturation)
                Case BlendOperation.Blend_Color
                    Result = RGBProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendColor)
                Case BlendOperation.Blend_Luminosity
                    Result = RGBProcess(destImage, destX, destY, _
                        destWidth, destHeight, srcImage, srcX, srcY, _
                        AddressOf BlendLuminosity)
            End Select

            ' Result is Nothing after SourceCopy, or when BlendOp matches no case (for example 0).
            ' With no case matched, destImage is left as it was.
            If Not Result Is Nothing Then
                'Copy result to buffer
                Gr.DrawImage(Result, 0, 0, Result.Width, Result.Height)
                ' Result is a full-size copy of destImage with only the requested rectangle
                ' changed. That is why it is drawn at 0,0 at its own size, and it is released once
                ' copied.
                Result.Dispose()
                Result = Nothing
            End If

            Gr.Dispose()
            Gr = Nothing
        End Sub

        ''' <summary>
        ''' Blends the whole destination with the source read from 0,0, so the source must be at
        ''' least as large as the destination.
        ''' </summary>
        Public Sub BlendImages(ByVal destImage As Image, ByVal srcImage As Image, ByVal BlendOp As BlendOperation)
            BlendImages(destImage, 0, 0, destImage.Width, destImage.Height, srcImage, 0, 0, BlendOp)
        End Sub

        ' Without a source image, the destination is blended with itself.
        Public Sub BlendImages(ByVal destImage As Image, ByVal BlendOp As BlendOperation)
            BlendImages(destImage, 0, 0, destImage.Width, destImage.Height, destImage, 0, 0, BlendOp)
        End Sub

        Public Sub BlendImages(ByVal destImage As Image, ByVal destX As Integer, ByVal destY As Integer, ByVal BlendOp As BlendOperation)
            BlendImages(destImage, destX, destY, destImage.Width - destX, destImage.Height - destY, destImage, 0, 0, BlendOp)
        End Sub

        Public Sub BlendImages(ByVal destImage As Image, ByVal destX As Integer, ByVal destY As Integer, ByVal destWidth As Integer, ByVal destHeight As Integer, ByVal BlendOp As BlendOperation)
            BlendImages(destImage, destX, destY, destWidth, destHeight, destImage, 0, 0, BlendOp)
        End Sub


#Region "Process per Channel"
        '***************************************************
        '* function-specific variables for processing code
        '* myBitmapData1 - Pertains to the destination image
        '* myBitmapData2 - Pertains to the source image

        '***************************************************
        'Blends Image - Divided in RGB usage to Seperate channels
        '***************************************************
        Private Function PerChannelProcess _
            (ByRef destImg As Image, ByVal destX As Integer, _
                ByVal destY As Integer, ByVal destWidth As Integer, _
                ByVal destHeight As Integer, ByRef srcImg As Image, _
                ByVal srcX As Integer, ByVal srcY As Integer, _
                ByVal ChannelProcessFunction As PerChannelProcessDelegate) _
                 As Bitmap

            ' Works on a copy of the whole destination, so pixels outside the locked rectangle
            ' come back unchanged. LockBits with Format24bppRgb presents 3 bytes per pixel in
            ' blue, green, red order, whatever the image's own format. Edits reach the bitmap only
            ' when it is unlocked.
            Dim Result As New Bitmap(destImg)

            ' Lock the image destinations, and arays in memory
            Dim myBitmapData1 As BitmapData = Result.LockBits(New Rectangle(destX, _
                destY, destWidth, destHeight), ImageLockMode.ReadWrite, _
                PixelFormat.Format24bppRgb)

            ' A Bitmap copy of the source is needed to lock its bits. It is disposed once the loop
            ' is done.
            Dim srcBMP As New Bitmap(srcImg)

            Dim myBitmapData2 As BitmapData = srcBMP. _
                LockBits(New Rectangle(srcX, srcY, destWidth, _
                   destHeight), ImageLockMode.ReadWrite, _
                PixelFormat.Format24bppRgb)


            ' Rows may be padded past width * 3 bytes, so rows are addressed by y * Stride.
            ' Example: 10 pixels give 30 bytes of data in a 32-byte row.
            Dim nLFS2 As Integer = myBitmapData2.Stride 'Lock values for Stride
            Dim nScan02 As IntPtr = myBitmapData2.Scan0 'Lock value of Scan0

            ' The destination stride can differ from the source stride, so each buffer is indexed
            ' with its own.
            Dim nLFS As Integer = myBitmapData1.Stride  'Destination stride
            Dim nScan0 As IntPtr = myBitmapData1.Scan0  'Destination scan0

            ' Highest index of a buffer holding destHeight rows. Example: 4 rows at stride 32 give
            ' 127, an array of 128 bytes.
            Dim nHeight As Integer = destHeight * nLFS2 - 1    'Just so loop doesn't    
            Dim nheight1 As Integer = destHeight * nLFS - 1    're-calculate each pass, 
            Dim mHeight As Integer = destHeight - 1
            ' Last data byte in a row. Example: destWidth 10 gives 29, so padding bytes 30 and 31
            ' are never passed to the channel function.
            Dim nWidth = destWidth * 3 - 1

            'Init array locations and the lock them
            Dim p1(nheight1) As Byte
            Dim p2(nHeight) As Byte
            Marshal.Copy(nScan02, p2, 0, nHeight + 1)
            Marshal.Copy(nScan0, p1, 0, nheight1 + 1)

            'Loop through each line and run function on it
            For y = 0 To mHeight
                ' The source byte is only read. The destination byte is overwritten with the
                ' function's result, so each byte is processed exactly once.
                For x = 0 To nWidth
                    p1(x + y * nLFS) = _
                        ChannelProcessFunction(p2(x + y * nLFS2), p1(x + y * nLFS))
                Next x
            Next y
            'Copy results back to memory and unlock array and bitmaps
            Marshal.Copy(p1, 0, nScan0, nheight1 + 1)
            ' The destination is unlocked only after the buffer has been copied back, so the
            ' blended bytes are in place when the lock releases them.
            srcBMP.UnlockBits(myBitmapData2)
            Result.UnlockBits(myBitmapData1)

            srcBMP.Dispose()

            'Paste to destination
            Return Result
        End Function

#End Region

#Region "Blend RGB"

        '***********************************************     
        ' RGB Processing methods
        ' Requires declared Variables for:
        '     MyBitmapData1 - Destination Image
        '     MyBitmapData2 - Source Image
        '***********************************************
        Private Function RGBProcess _
            (ByRef destImg As Image, ByVal destX As Integer, _
                ByVal destY As Integer, ByVal destWidth As Integer, _
                ByVal destHeight As Integer, ByRef srcImg As Image, _
                ByVal srcX As Integer, ByVal srcY As Integer, _
                ByVal RGBProcessFunction As RGBProcessDelegate) _
                As Bitmap

            ' Same buffer layout as PerChannelProcess: 24bpp bytes in blue, green, red order, rows
            ' addressed by each bitmap's stride.
            Dim myBM1 As New Bitmap(destImg)
            Dim myBitmapData1 As BitmapData = myBM1.LockBits(New Rectangle(destX, _
                                    destY, destWidth, destHeight), ImageLockMode.ReadWrite, _
                       PixelFormat.Format24bppRgb)

            Dim myBM2 As New Bitmap(srcImg)

            Dim myBitmapData2 As BitmapData = myBM2.LockBits(New Rectangle(srcX, _
                                srcY, destWidth, destHeight), ImageLockMode.ReadWrite, _
                       PixelFormat.Format24bppRgb)

            Dim nLFS2 As Integer = myBitmapData2.Stride
            Dim nScan02 As IntPtr = myBitmapData2.Scan0

            Dim nLFS As Integer = myBitmapData1.Stride
            Dim nScan0 As IntPtr = myBitmapData1.Scan0

            Dim nHeight As Integer = destHeight * nLFS2 - 1
            Dim nheight1 As Integer = destHeight * nLFS - 1
            Dim p1(nheight1) As Byte
            Dim p2(nHeight) As Byte
            Try
                Marshal.Copy(nScan0, p1, 0, nheight1 + 1)

                Marshal.Copy(nScan02, p2, 0, nHeight + 1)

                ' Loops over pixels rather than bytes, because each call needs one whole pixel.
                For y = 0 To destHeight - 1
                    For x = 0 To destWidth - 1
                        ' Byte offset +2 is red, +1 is green and +0 is blue in the 24bpp layout.
                        ' The delegate writes the new destination color back through the last
                        ' three ByRef arguments.
                        RGBProcessFunction(p2(x * 3 + 2 + y * nLFS2), _
                                           p2(x * 3 + 1 + y * nLFS2), _
                                           p2(x * 3 + y * nLFS2), _
                                           p1(x * 3 + 2 + y * nLFS), _
                                           p1(x * 3 + 1 + y * nLFS), _
                                           p1(x * 3 + y * nLFS))
                    Next x
                Next y
                Marshal.Copy(p1, 0, nScan0, nheight1 + 1)
                myBM2.UnlockBits(myBitmapData2)
                myBM1.UnlockBits(myBitmapData1)
                myBM2.Dispose()
            Catch ex As Exception
                MsgBox(ex)
                ' Nothing is returned, so BlendImages leaves the destination as it was.
                myBM2.Dispose()
                myBM1.Dispose()
                myBM1 = Nothing
            End Try
            Return myBM1
        End Function

#End Region

#Region "Individual Blend Functions"

        '------------------------------------------------------------------------------

        '       -Individual Rendering Functions-  

        '   These functions are called to process each
        '    pixel's channel values, per channel, or 
        '    even per RGB triad.

        '*******************************************
        'Per Channel Processing (Darken and Lighten)

        Private Function BlendDarken _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Darken)
            'IIf (Evaluation, Execute1, Execute2)
            Return IIf(Src < Dst, Src, Dst)
        End Function

        '*******************************************

        Private Function BlendLighten _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Lighten)
            Return IIf(Src > Dst, Src, Dst)
        End Function

        '*******************************************

        Private Function BlendMultiply _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Multiply)
            Return (CInt(Src) * Dst) / 255
        End Function

        '*******************************************

        Private Function BlendScreen _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Screen)
            Return Math.Max(Math.Min( _
                255 - (255 - Src) / 255 * (255 - Dst) / 255 * 255, 255), 0)
        End Function

        '*******************************************

        Private Function BlendHardLight _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Hard Light)
            Return IIf(Src < 128, _
                Math.Max(Math.Min(Src / 255 * Dst / 255 * 255 * 2, 255), 0), _
                Math.Max(Math.Min(255 - (255 - Src) / 255 * (255 - Dst) / 255 * _
                255 * 2, 255), 0))
        End Function

        '*******************************************

        Private Function BlendDifference _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Difference)
            Return IIf(Src > Dst, CInt(Src) - Dst, CInt(Dst) - Src)
        End Function

        '*******************************************

        Private Function BlendPinLight _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend PinLight)
            Return IIf(Src < 128, IIf(Dst > Src, Src, Dst), _
                IIf(Dst < Src, Src, Dst))
        End Function

        '*******************************************

        Private Function BlendOverlay _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Overlay)
            Return IIf(Dst < 128, _
                Math.Max(Math.Min(Src / 255 * Dst / 255 * 255 * 2, 255), 0), _
                Math.Max(Math.Min(255 - (255 - Src) / 255 * (255 - Dst) / 255 _
                * 255 * 2, 255), 0))
        End Function

        '*******************************************

        Private Function BlendExclusion _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Exclusion)
            Return CInt(Src) + Dst - (2 * CInt(Dst) * Src) / 255
        End Function

        '*******************************************

        Private Function BlendSoftLight _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Soft Light)
            Return Math.Max(Math.Min((CInt(Dst) * Src) / 255 + _
                (Dst * (255 - ((255 - Dst) * (255 - Src)) / 255 - _
                (CInt(Dst) * Src) / 255)) / 255, 255), 0)
        End Function

        '*******************************************

        Private Function BlendColorBurn _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Color Burn)
            Return IIf(Src = 0, 0, _
                Math.Max(Math.Min(255 - ((255 - Dst) * 255) / Src, 255), 0))
        End Function

        '*******************************************

        Private Function BlendColorDodge _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (Blend Color Dodge)
            Return IIf(Src = 255, 255, _
                Math.Max(Math.Min((Dst * 255) / (255 - Src), 255), 0))
        End Function

        '*******************************************
        'RGB Processes

        Private Sub BlendHue _
            (ByVal sR As Byte, ByVal sG As Byte, ByVal sB As Byte, _
            ByRef dR As Byte, ByRef dG As Byte, ByRef dB As Byte)
            'Given a source and destination RGB 
            'This routine will set the return destination
            'color byte references properly. (Blend Hue)
            Dim Hue1 As Int16, Bright1 As Int16, Sat1 As Int16
            Dim Hue2 As Int16, Bright2 As Int16, Sat2 As Int16
            ' The values come back on 0..360 scales: hue in degrees, lightness and saturation as 0
            ' to 360.
            RGBToHLS(sR, sG, sB, Hue2, Bright2, Sat2)
            RGBToHLS(dR, dG, dB, Hue1, Bright1, Sat1)
            ' Takes the source hue and keeps the destination lightness and saturation.
            HLSToRGB(Hue2, Bright1, Sat1, dR, dG, dB)
        End Sub

        '*******************************************

        Private Sub BlendSaturation _
            (ByVal sR As Byte, ByVal sG As Byte, ByVal sB As Byte, _
            ByRef dR As Byte, ByRef dG As Byte, ByRef dB As Byte)
            'Given a source and destination RGB 
            'This routine will set the return destination
            'color byte references properly. (Blend Saturation)
            Dim Hue1 As Int16, Bright1 As Int16, Sat1 As Int16
            Dim Hue2 As Int16, Bright2 As Int16, Sat2 As Int16
            RGBToHLS(sR, sG, sB, Hue2, Bright2, Sat2)
            RGBToHLS(dR, dG, dB, Hue1, Bright1, Sat1)
            ' Takes the source saturation and keeps the destination hue and lightness.
            HLSToRGB(Hue1, Bright1, Sat2, dR, dG, dB)
        End Sub

        '*******************************************

        Private Sub BlendColor _
                    (ByVal sR As Byte, ByVal sG As Byte, ByVal sB As Byte, _
                    ByRef dR As Byte, ByRef dG As Byte, ByRef dB As Byte)
            'Given a source and destination RGB 
            'This routine will set the return destination
            'color byte references properly. (Blend Color)
            Dim Hue1 As Int16, Bright1 As Int16, Sat1 As Int16
            Dim Hue2 As Int16, Bright2 As Int16, Sat2 As Int16
            RGBToHLS(sR, sG, sB, Hue2, Bright2, Sat2)
            RGBToHLS(dR, dG, dB, Hue1, Bright1, Sat1)
            ' Takes the source hue and saturation and keeps the destination lightness.
            HLSToRGB(Hue2, Bright1, Sat2, dR, dG, dB)
        End Sub

        '*******************************************

        Private Sub BlendLuminosity _
            (ByVal sR As Byte, ByVal sG As Byte, ByVal sB As Byte, _
            ByRef dR As Byte, ByRef dG As Byte, ByRef dB As Byte)
            'Given a source and destination RGB 
            'This routine will set the return destination
            'color byte references properly. (Blend Luminosity)
            Dim Hue1 As Int16, Bright1 As Int16, Sat1 As Int16
            Dim Hue2 As Int16, Bright2 As Int16, Sat2 As Int16
            RGBToHLS(sR, sG, sB, Hue2, Bright2, Sat2)
            RGBToHLS(dR, dG, dB, Hue1, Bright1, Sat1)
            ' Takes the source lightness and keeps the destination hue and saturation.
            HLSToRGB(Hue1, Bright2, Sat1, dR, dG, dB)
        End Sub

        '*******************************************
        'Raster OP

        Private Function MergePaint _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (ROP3 - 0x00BB0226 - Paint)
            Return Math.Max(Math.Min(((255 - Src) Or Dst), 255), 0)
        End Function

        '*******************************************

        Private Function NOTSourceErase _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (ROP3 - 0x00BB0226 - Paint)
            Return Math.Max(Math.Min(255 - (Src Or Dst), 255), 0)
        End Function

        '*******************************************

        Private Function SourceAND _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (ROP3 - 0x008800C6 - Bitwise AND)
            Return Math.Max(Math.Min(Src And Dst, 255), 0)
        End Function

        '*******************************************

        Private Function SourceErase _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (ROP3 - 0x88000426 - Remove Common Colors)
            Return Math.Max(Math.Min((Src And (255 - Dst)), 255), 0)
        End Function

        '*******************************************

        Private Function SourceInvert _
            (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (ROP3 - 0x00660046 - Bitwise XOR)
            Return Math.Max(Math.Min(Src Xor Dst, 255), 0)
        End Function

        '*******************************************

        Private Function SourcePaint _
                (ByRef Src As Byte, ByRef Dst As Byte) As Byte
            'Given a source channel and destination channel
            'This receiving function should return the
            'computed pixel. (ROP3 - 0x008800c6 - Bitwise OR)
            Return Math.Max(Math.Min(Src Or Dst, 255), 0)
        End Function

#End Region

#Region "RGB-HLS Conversions"

        '********************************************
        'Convert RGB to HLS
        '   Parameters:
        '       R - Red Byte of Pixel
        '       G - Green Byte of Pixel
        '       B - Blue Byte of Pixel
        '       H - Hue Value for Pixel
        '       L - Luminosity Value for Pixel
        '       S - Saturation Value for Pixel
        '********************************************
        Public Sub RGBToHLS _
                    (ByVal R As Byte, ByVal G As Byte, ByVal B As Byte, _
                    ByRef H As Short, ByRef L As Short, ByRef S As Short)

            ' Held as Integer so sums such as MaxC + MinC (up to 510) do not overflow Byte.
            Dim MaxC As Integer = Math.Max(Math.Max(R, G), B)
            Dim MinC As Integer = Math.Min(Math.Min(R, G), B)
            Dim RC As Single, BC As Single, GC As Single

            ' Lightness scaled to 0..360, with 255 (half of 510) added to round. Example: white
            ' gives (510 * 360 + 255) / 510 = 360.5, which is stored in the Short as 360.
            L = (((MaxC + MinC) * 360) + 255) / 510

            ' A gray pixel has no hue or saturation. This branch also keeps the divisions by MaxC
            ' - MinC below from seeing zero.
            If MaxC = MinC Then
                S = 0
                H = 0
            Else
                ' The darker half divides by MaxC + MinC and the lighter half by 510 - MaxC -
                ' MinC. Both are above zero here because MaxC > MinC. Example: pure red gives (255
                ' * 360 + 127.5) / 255 = 360.5, stored as 360.
                If L <= 180 Then
                    S = ((((MaxC - MinC) * 360) + ((MaxC + MinC) / 2)) / (MaxC + MinC))
                Else
                    S = ((((MaxC - MinC) * 360) + ((510 - MaxC - MinC) _
                        / 2)) / (510 - MaxC - MinC))
                End If

                ' Each channel's distance below the maximum, in units of 60 degrees, with half of
                ' the divisor added to round.
                RC = (((MaxC - R) * 60) + ((MaxC - MinC) / 2)) / (MaxC - MinC)
                GC = (((MaxC - G) * 60) + ((MaxC - MinC) / 2)) / (MaxC - MinC)
                BC = (((MaxC - B) * 60) + ((MaxC - MinC) / 2)) / (MaxC - MinC)

                ' The maximum channel picks the sector: red near 0, green near 120, blue near 240.
                ' Example: pure green gives 120 + 60.5 - 60.5 = 120.
                If R = MaxC Then
                    H = (BC - GC)
                ElseIf G = MaxC Then
                    H = (120 + RC - BC)
                Else
                    H = (240 + GC - RC)
                End If

                ' Pulls the hue back into 0..360 after the red sector gives a negative value.
                If H < 0 Then H += 360
                If H > 360 Then H -= 360

            End If

        End Sub

        '********************************************
        'Convert HLS to RGB
        '   Parameters:
        '       H - Hue Value for Pixel
        '       L - Luminosity Value for Pixel
        '       S - Saturation Value for Pixel
        '       R - Red Byte of Pixel
        '       G - Green Byte of Pixel
        '       B - Blue Byte of Pixel
        '********************************************
        Public Sub HLSToRGB _
                    (ByVal H As Short, ByVal L As Short, ByVal S As Short, _
                    ByRef R As Byte, ByRef G As Byte, ByRef B As Byte)

            Dim M1 As Single, M2 As Single

            ' Gray: all three channels equal lightness scaled from 0..360 back to 0..255. Example:
            ' L = 360 gives 255.
            If S = 0 Then
                R = (L * 255) / 360
                G = R
                B = R
            Else
                ' M2 and M1 are the upper and lower channel levels on the 0..360 scale, and M1
                ' mirrors M2 around L.
                If L <= 180 Then
                    M2 = (L * (360 + S) + 180) / 360
                Else
                    ' CInt widens the product. L * S as two Shorts can reach 360 * 360 = 129600,
                    ' beyond Int16.
                    M2 = (L + S) - ((CInt(L) * S) + 180) / 360
                End If
                M1 = 2 * L - M2
                ' Red uses hue + 120 and blue hue - 120. The 0..360 result is scaled to 0..255,
                ' with 180 added to round.
                R = (HueToRGB(M1, M2, (H + 120)) * 255 + 180) / 360
                G = (HueToRGB(M1, M2, H) * 255 + 180) / 360
                B = (HueToRGB(M1, M2, (H - 120)) * 255 + 180) / 360
            End If

        End Sub

        '********************************************
        '   FUNCTION:    HueToRGB
        '   DESCRIPTION:
        '       Value to control the point at which to
        '       compare given values and implement change.
        '********************************************
        Private Function HueToRGB _
                    (ByVal n1 As Single, ByVal n2 As Single, ByVal hue As Single) As Single

            ' Callers pass hue from -120 to 480, so one wrap in either direction brings it into
            ' 0..360.
            If hue < 0 Then
                hue += 360
            End If
            If hue > 360 Then
                hue -= 360
            End If
            ' Ramps from n1 to n2 over the first 60 degrees, holds n2 up to 180, ramps back down
            ' until 240, then stays at n1. Adding 30 (half of 60) rounds each ramp.
            If hue < 60 Then
                Return n1 + ((n2 - n1) * hue + 30) / 60
            Else
                If hue < 180 Then
                    Return n2
                Else
                    If hue < 240 Then
                        Return n1 + ((n2 - n1) * (240 - hue) + 30) / 60
                    Else
                        Return n1
                    End If
                End If
            End If

        End Function
#End Region

    End Class

End Module
