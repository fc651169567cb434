Imports QRCoder

''' <summary>
''' Shows the QR code of the application's download link, with the link written under it.
''' </summary>
Public Class Form_Qr
    Private Sub Form_Qr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using generator As New QRCodeGenerator()
            Using data As QRCodeData = generator.CreateQrCode(Download_Url, QRCodeGenerator.ECCLevel.Q)
                Using code As New QRCode(data)
                    Pic_Qr.Image = code.GetGraphic(10)
                End Using
            End Using
        End Using
        lbl_Link.Text = Download_Url
    End Sub
End Class
