' Stand-in for the commercial AdvanceSoftware.VBReport8 barcode class: only the members this program
' calls; ZXing.Net draws the codes.
Namespace BarCode

    Public Enum BarCodeType
        JAN13
        QR
    End Enum

    Public Enum QRModel
        Model2
    End Enum

    Public Enum Unit
        Mm
        Dot
    End Enum

    ''' <summary>
    ''' A JAN-13 or QR code of Value, BarWidth × BarHeight large in Unit; DpiX and DpiY turn dots
    ''' into millimetres and back.
    ''' </summary>
    Public Class BarCode
        Public Property Type As BarCodeType
        Public Property Value As String
        Public Property QRModel As QRModel
        Public Property Unit As Unit
        Public Property BarHeight As Double
        Public Property BarWidth As Double
        Public Property DpiX As Double
        Public Property DpiY As Double
        ''' <summary>Kept as set; ZXing chooses the module width itself.</summary>
        Public Property Element As Integer

        ''' <summary>The code's size in unit u (Width, Height).</summary>
        Public Function GetScaleSize(u As Unit) As SizeF
            If u = Unit Then Return New SizeF(CSng(BarWidth), CSng(BarHeight))
            If u = Unit.Mm Then Return New SizeF(CSng(BarWidth / DpiX * 25.4), CSng(BarHeight / DpiY * 25.4))
            Return New SizeF(CSng(BarWidth * DpiX / 25.4), CSng(BarHeight * DpiY / 25.4))
        End Function

        ''' <summary>ZXing's bitmap of Value, one pixel per dot of GetScaleSize(Dot); format is not used.</summary>
        Public Function GetBarCodeImage(format As Imaging.ImageFormat) As Image
            Dim dots = GetScaleSize(Unit.Dot)
            Dim writer As New ZXing.BarcodeWriter()
            If Type = BarCodeType.QR Then
                writer.Format = ZXing.BarcodeFormat.QR_CODE
                writer.Options = New ZXing.QrCode.QrCodeEncodingOptions With {.CharacterSet = "UTF-8"}
            Else
                writer.Format = ZXing.BarcodeFormat.EAN_13
                ' The digits under the bars grow with the image, so they stay readable at any dpi.
                writer.Renderer = New ZXing.Rendering.BitmapRenderer With {.TextFont = New Font(FontFamily.GenericSansSerif, dots.Height / 6, GraphicsUnit.Pixel)}
            End If
            writer.Options.Width = CInt(dots.Width)
            writer.Options.Height = CInt(dots.Height)
            Return writer.Write(Value)
        End Function
    End Class
End Namespace
