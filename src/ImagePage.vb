''' <summary>
''' A tab of TabCell holding one open image. ImageBox shows it, OriginalImage is the unscaled image
''' that zooming starts from, and ZoomLevel runs from -3 to 3, with 0 at 100 percent.
''' </summary>
Public Class ImagePage
    Inherits TabPage

    Public ImageBox As New PictureBox
    Public OriginalImage As Image
    Public ZoomLevel As Integer = 0
    Public FileName As String

    Public Sub New(ByVal fileName As String)
        Me.FileName = fileName
        Me.Text = IO.Path.GetFileName(fileName)

        ' AutoSize paints nothing for 24-bit images under Mono, so the box fills the page and
        ' centres the image instead. The image is a 32-bit copy, as Mono crashes when it rotates
        ' a 24-bit image (every JPEG) that has been painted.
        ImageBox.Dock = DockStyle.Fill
        ImageBox.SizeMode = PictureBoxSizeMode.CenterImage
        ImageBox.Image = New Bitmap(Image.FromFile(fileName))
        Me.Controls.Add(ImageBox)
    End Sub

End Class
