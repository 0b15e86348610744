' Stands in for MessagingToolkit.QRCode's QRCodeEncoder (namespace MessagingToolkit.QRCode.Codec), which is not served.
' Only the members the program calls (FormMBCards): New(), QRCodeBackgroundColor and Encode(String).
' The QR code itself is made by the served package QRCoder.
Imports System.Drawing
Imports QRCoder

Namespace MessagingToolkit.QRCode.Codec

    Public Class QRCodeEncoder

        ' Each module of the code is drawn as a square of this many pixels; the card stretches the image to its box.
        Private Const PixelsPerModule As Integer = 4

        ''' <summary>Colour of the light modules and the quiet zone. The dark modules are black.</summary>
        Public Property QRCodeBackgroundColor As Color = Color.White

        ''' <summary>Encodes the text as a QR code and returns it as a bitmap.</summary>
        Public Function Encode(ByVal content As String) As Bitmap
            Using generator As New QRCodeGenerator()
                Using data As QRCodeData = generator.CreateQrCode(content, QRCodeGenerator.ECCLevel.M)
                    Using code As New QRCoder.QRCode(data)
                        Return code.GetGraphic(PixelsPerModule, Color.Black, QRCodeBackgroundColor, True)
                    End Using
                End Using
            End Using
        End Function

    End Class

End Namespace
