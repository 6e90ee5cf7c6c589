' A Windows Forms image viewer window that shows each opened image on its own tab. Each tab is an
' ImagePage, also stored in Files in the same order as the tabs, and SelectedImageBox is the
' 1-based key of the page on show. Opening from the dialog or from the first command-line argument
' adds pages, keeps an unscaled OriginalImage and enables the image commands, and closing the last
' tab disables them again. Rotate, resize, zoom and save all act on the page at SelectedImageBox,
' and the tab-selection handlers keep that key in step. On closing, the maximized flag and the
' normal size are written to settings, and they are restored when the form is shown.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO


Public Class MainForm
    ''' <summary>
    ''' A VB Collection, so keys run from 1 and key n belongs to tab index n-1. Item returns Object,
    ''' so members such as ImageBox, OriginalImage and ZoomLevel are resolved late-bound at run
    ''' time.
    ''' </summary>
    Public Files As New Collection

    ''' <summary>
    ''' Holds 0 once the last tab is gone; the tab-selection handler sets it to SelectedIndex + 1,
    ''' which is 0 when no tab exists.
    ''' </summary>
    Public SelectedImageBox As Integer = 1
    ''' <summary>
    ''' Flipped by ToolStripMenuItem2_Click to track whether the borderless, top-most full-screen
    ''' mode is on.
    ''' </summary>
    Public fullscreen As Boolean = False

    ''' <summary>
    ''' Pins the close button 40 px in from the form's right edge and shares the tab strip width
    ''' evenly among the tabs. For example, a 632 px TabCell with 3 tabs gives denom 600, so each
    ''' tab is 200 px wide.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim denom As Integer = 0
        Dim loc As New Point
        Dim sz As New Size

        loc.X = Me.Width - 40
        loc.Y = -1
        CloseTabButton.Location = loc

        sz.Height = 24
        denom = TabCell.Width - 32
        ' With no tabs, the whole width is used, so there is no division by zero.
        If TabCell.TabCount > 0 Then
            sz.Width = CInt(denom / TabCell.TabCount)
        Else
            sz.Width = TabCell.Width
        End If

        TabCell.ItemSize = sz
    End Sub

    ''' <summary>
    ''' Under Mono a late window-position message moves ToolStrip2 back to the top row after every
    ''' layout, where it hides behind MenuStrip1, so it is put back below the menu whenever it moves.
    ''' </summary>
    Private Sub ToolStrip2_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip2.LocationChanged
        If ToolStrip2.Top < MenuStrip1.Bottom Then
            ToolStrip2.Top = MenuStrip1.Bottom
        End If
    End Sub

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Only the first argument is opened. This is the first page, so the key read below is
        ' expected to be 1.
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim s As New ImagePage(My.Application.CommandLineArgs.Item(0))
            Files.Add(s)
            TabCell.TabPages.Add(s)
            ' 32-bit copies, as in ImagePage, so that they can be rotated under Mono.
            Files.Item(SelectedImageBox).OriginalImage = New Bitmap(Image.FromFile(My.Application.CommandLineArgs.Item(0)))
            Files.Item(SelectedImageBox).ImageBox.Image = New Bitmap(Image.FromFile(My.Application.CommandLineArgs.Item(0)))

            ' These commands all read Files.Item(SelectedImageBox), so they are enabled only once
            ' a page exists. Buttons 3 and 4 rotate, and buttons 5 and 6 zoom.
            SaveImageAsToolStripMenuItem.Enabled = True
            ToolStripButton3.Enabled = True
            ToolStripButton4.Enabled = True
            ToolStripButton5.Enabled = True
            ToolStripButton6.Enabled = True
            ResizeToolStripButton.Enabled = True
        End If

        ' Only the size is restored here. Window_Loc is saved in FormClosing but not read.
        If My.Settings.Window_Max = True Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
            Me.Size = My.Settings.Window_Size
        End If


    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the window is minimized, neither branch runs, so the previously saved flag and size
        ' are kept.
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.Window_Max = True
        ElseIf Me.WindowState = FormWindowState.Normal Then
            My.Settings.Window_Max = False
            My.Settings.Window_Size = Me.Size
            My.Settings.Window_Loc = Me.Location
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Every selected file becomes a new tab, and that tab is made current.
    ''' </summary>
    Private Sub OpenImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenImageToolStripMenuItem.Click

        If OpenImage.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each file As String In OpenImage.FileNames
                Dim s As New ImagePage(file)
                Files.Add(s)
                TabCell.TabPages.Add(s)
                ' Changing the selected tab raises the selection handlers, which move
                ' SelectedImageBox to the new page's key. That is why the OriginalImage assignment
                ' below lands on the page just added.
                TabCell.SelectedTab = s

                Dim fInfo As New FileInfo(file)
                ' This covers a key still left at 0 after every tab was closed.
                If SelectedImageBox = 0 Then
                    SelectedImageBox = 1
                End If

                ' A 32-bit copy, as in ImagePage, so that it can be rotated under Mono.
                Files.Item(SelectedImageBox).OriginalImage = New Bitmap(Image.FromFile(fInfo.FullName))
                s.Text = fInfo.Name
                Me.Text = fInfo.Name & " - Image Viewer"
            Next

            ' The same layout as MainForm_Resize, but here the close button's X is taken from
            ' TabCell.Width - 32 rather than the form width.
            CloseTabButton.Visible = True
            Dim loc As New Point
            Dim sz As New Size
            Dim denom As Integer = 0
            loc.X = TabCell.Width - 32
            loc.Y = -1
            CloseTabButton.Location = loc
            sz.Height = 24
            denom = TabCell.Width - 32
            If TabCell.TabCount > 0 Then
                sz.Width = CInt(denom / TabCell.TabCount)
            Else
                sz.Width = TabCell.Width
            End If
            TabCell.ItemSize = sz

            ' Only the page current after the loop, which is the last one opened, is set to zoom
            ' level 0 (actual size).
            Files.Item(SelectedImageBox).ZoomLevel = 0

            SaveImageAsToolStripMenuItem.Enabled = True
            ToolStripButton3.Enabled = True
            ToolStripButton4.Enabled = True
            ToolStripButton5.Enabled = True
            ToolStripButton6.Enabled = True
            ResizeToolStripButton.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Saves the image currently shown, with any rotation, resize or zoom applied. The format comes
    ''' from the chosen filter, not from the typed extension.
    ''' </summary>
    Private Sub SaveImageAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageAsToolStripMenuItem.Click

        Dim SaveImage As New SaveFileDialog

        SaveImage.Title = "Save Image As"
        SaveImage.Filter = "Bitmap Format(.bmp)|*.bmp|Graphics Interchange Format(.gif)|*.gif|Windows Icon Format(.ico)|*.ico|Joint Photographic Experts Group Format(.jpg, .jpeg)|*.jpg;*.jpeg|Portable Network Graphics Format(.png)|*.png"
        ' FilterIndex is 1-based over the filter pairs, so 5 selects PNG by default.
        SaveImage.FilterIndex = 5

        If SaveImage.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim CurrentImage As Image = Files.Item(SelectedImageBox).ImageBox.Image

            If SaveImage.FilterIndex = 1 Then
                CurrentImage.Save(SaveImage.FileName, ImageFormat.Bmp)
            ElseIf SaveImage.FilterIndex = 2 Then
                CurrentImage.Save(SaveImage.FileName, ImageFormat.Gif)
            ElseIf SaveImage.FilterIndex = 3 Then
                ' There is no icon encoder, so the image is made into an icon, which writes its own.
                Using IconFile As New FileStream(SaveImage.FileName, FileMode.Create)
                    ' The 256 px square icon keeps the image's aspect ratio, centred, through
                    ' MakeIcon.
                    MakeIcon(CurrentImage, 256, True).Save(IconFile)
                End Using
            ElseIf SaveImage.FilterIndex = 4 Then
                CurrentImage.Save(SaveImage.FileName, ImageFormat.Jpeg)
            ElseIf SaveImage.FilterIndex = 5 Then
                CurrentImage.Save(SaveImage.FileName, ImageFormat.Png)
            End If

        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        OptionsForm.ShowDialog()
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        AboutForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles full screen. The Exit item becomes visible only while the border, and so its close
    ''' box, is hidden.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If fullscreen = False Then
            fullscreen = True
            ExitToolStripMenuItem.Visible = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.TopMost = True

            ' Setting WindowState to the value it already has does nothing. An already maximized
            ' window is therefore cycled through Normal so that it maximizes again without a
            ' border.
            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Maximized
            End If
        ElseIf fullscreen = True Then
            fullscreen = False
            ExitToolStripMenuItem.Visible = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.TopMost = False
            ' Leaving full screen always returns to Normal, even if the window was maximized
            ' beforehand.
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' RotateFlip changes the shown bitmap in place. Zooming rebuilds from OriginalImage, so a
        ' rotation is lost on zoom unless the shown image was OriginalImage itself, which is the
        ' case at level 0.
        Files.Item(SelectedImageBox).ImageBox.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Files.Item(SelectedImageBox).ImageBox.Refresh()

        ' If the rotated image fits inside Panel1 both ways, scrolling is turned off and the box
        ' fills the panel with the image centred. Otherwise, only scrolling is turned on, and the
        ' box size and SizeMode are left as they were.
        If Files.Item(SelectedImageBox).ImageBox.Image.Width < Panel1.Width And Files.Item(SelectedImageBox).ImageBox.Image.Height < Panel1.Height Then
            Panel1.AutoScroll = False

            Files.Item(SelectedImageBox).ImageBox.Height = Panel1.Height
            Files.Item(SelectedImageBox).ImageBox.Width = Panel1.Width
            Files.Item(SelectedImageBox).ImageBox.SizeMode = PictureBoxSizeMode.CenterImage
        Else
            Panel1.AutoScroll = True
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Rotates counter-clockwise, with the same in-place and fitting behaviour as
        ' ToolStripButton4_Click.
        Files.Item(SelectedImageBox).ImageBox.Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
        Files.Item(SelectedImageBox).ImageBox.Refresh()


        If Files.Item(SelectedImageBox).ImageBox.Image.Width < Panel1.Width And Files.Item(SelectedImageBox).ImageBox.Image.Height < Panel1.Height Then
            Panel1.AutoScroll = False

            Files.Item(SelectedImageBox).ImageBox.Height = Panel1.Height
            Files.Item(SelectedImageBox).ImageBox.Width = Panel1.Width
            Files.Item(SelectedImageBox).ImageBox.SizeMode = PictureBoxSizeMode.CenterImage
        Else
            Panel1.AutoScroll = True
        End If
    End Sub

    Private Sub ResizeToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeToolStripButton.Click
        Dim originalH, originalW As Integer


        ' The dialog is pre-filled with the picture box size, not the image's pixel size.
        originalH = Files.Item(SelectedImageBox).ImageBox.Height
        originalW = Files.Item(SelectedImageBox).ImageBox.Width


        ResizeImageDialog.WBox.Text = originalW.ToString
        ResizeImageDialog.HBox.Text = originalH.ToString


        If ResizeImageDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim currentImage As Bitmap = Files.Item(SelectedImageBox).ImageBox.Image
            ' CInt throws InvalidCastException on non-numeric text. The new size need not keep the
            ' aspect ratio, because DrawImage below stretches the whole source over the whole
            ' target.
            Dim bm As New Bitmap(CInt(ResizeImageDialog.WBox.Text), CInt(ResizeImageDialog.HBox.Text))
            ' Make a Graphics object to do the resizing.
            Dim gr_dest As Graphics = Graphics.FromImage(bm)
            ' Draw the picture onto the destination bitmap.
            gr_dest.DrawImage(currentImage, _
            New Rectangle(0, 0, bm.Width, bm.Height), _
            0, 0, currentImage.Width, currentImage.Height, _
            GraphicsUnit.Pixel)
            ' Release Resources used by the graphics object.
            gr_dest.Dispose()

            ' OriginalImage and ZoomLevel are left unchanged, so the next zoom step scales from
            ' the unresized original.
            Files.Item(SelectedImageBox).ImageBox.Image = bm
            Files.Item(SelectedImageBox).ImageBox.Height = bm.Height
            Files.Item(SelectedImageBox).ImageBox.Width = bm.Width

        End If

    End Sub

    ''' <summary>
    ''' Steps the page's zoom level up by one and maps it to a percentage of OriginalImage: -3 gives
    ''' 25, -2 gives 50, -1 gives 75, 0 shows the original, 1 gives 125, 2 gives 150 and 3 gives
    ''' 175. For example, going from 1 to 2 on an 800x600 original produces a 1200x900 image.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click

        Files.Item(SelectedImageBox).ZoomLevel = Files.Item(SelectedImageBox).ZoomLevel + 1


        If Files.Item(SelectedImageBox).ZoomLevel = -3 Then

            ZoomImage(25)
            Files.Item(SelectedImageBox).ZoomLevel = -3

        ElseIf Files.Item(SelectedImageBox).ZoomLevel = -2 Then

            ' Stepping up from -3 to -2 leaves the lowest level, so zoom-out becomes usable again.
            ToolStripButton6.Enabled = True
            ZoomImage(50)
            Files.Item(SelectedImageBox).ZoomLevel = -2
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = -1 Then

            ZoomImage(75)
            Files.Item(SelectedImageBox).ZoomLevel = -1
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 0 Then

            Files.Item(SelectedImageBox).ImageBox.Image = Files.Item(SelectedImageBox).OriginalImage
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 1 Then

            ZoomImage(125)
            Files.Item(SelectedImageBox).ZoomLevel = 1
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 2 Then

            ZoomImage(150)
            Files.Item(SelectedImageBox).ZoomLevel = 2
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 3 Then

            ZoomImage(175)
            Files.Item(SelectedImageBox).ZoomLevel = 3
            ' Level 3 is the top, so zoom-in is disabled.
            ToolStripButton5.Enabled = False
        Else
            ' A level pushed above 3 is clamped back to 3.
            Files.Item(SelectedImageBox).ZoomLevel = 3
        End If

    End Sub

    ''' <summary>
    ''' The mirror of zoom-in: the same level-to-percentage map, with -3 as the floor.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click

        Files.Item(SelectedImageBox).ZoomLevel = Files.Item(SelectedImageBox).ZoomLevel - 1


        If Files.Item(SelectedImageBox).ZoomLevel = -3 Then
            ZoomImage(25)
            ' Level -3 is the floor, so zoom-out is disabled.
            ToolStripButton6.Enabled = False
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = -2 Then
            ZoomImage(50)
            Files.Item(SelectedImageBox).ZoomLevel = -2
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = -1 Then
            ZoomImage(75)
            Files.Item(SelectedImageBox).ZoomLevel = -1
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 0 Then
            Files.Item(SelectedImageBox).ImageBox.Image = Files.Item(SelectedImageBox).OriginalImage
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 1 Then
            ZoomImage(125)
            Files.Item(SelectedImageBox).ZoomLevel = 1


        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 2 Then
            ZoomImage(150)
            Files.Item(SelectedImageBox).ZoomLevel = 2
            ' Stepping down from 3 to 2 leaves the top level, so zoom-in is enabled again.
            ToolStripButton5.Enabled = True
        ElseIf Files.Item(SelectedImageBox).ZoomLevel = 3 Then
            ZoomImage(175)
            Files.Item(SelectedImageBox).ZoomLevel = 3
        Else
            ' A level pushed below -3 is clamped back to -3.
            Files.Item(SelectedImageBox).ZoomLevel = -3
        End If
    End Sub

    ''' <summary>
    ''' Draws the image onto a size x size bitmap with bicubic scaling and returns it as an Icon
    ''' built from the bitmap's HICON handle. When keepAspectRatio is set and the image is not
    ''' square, the long side fills the square and the short side is centred.
    ''' </summary>
    Private Function MakeIcon(ByVal img As Image, _
        ByVal size As Integer, ByVal keepAspectRatio _
            As Boolean) As Icon

        ' Make a bitmap.
        Dim bm As New Bitmap(size, size)

        ' Make a Graphics object for the result Bitmap.
        Dim gr_dest As Graphics = Graphics.FromImage(bm)

        ' Compute the correct width and height.
        Dim wid As Integer
        Dim hgt As Integer
        Dim X As Integer
        Dim Y As Integer
        If Not keepAspectRatio OrElse img.Height = _
            img.Width Then
            ' The aspect ratio is not an issue.
            X = 0
            Y = 0
            wid = size
            hgt = size
        Else
            ' The image is not square.
            Dim aspect As Single = CSng(img.Width) / _
                CSng(img.Height)
            If aspect > 1 Then
                ' The image is wider than it is tall.
                wid = size
                ' For example, 400x200 at size 256 gives an aspect of 2, so wid is 256, hgt is 128
                ' and Y is (256-128)/2 = 64.
                hgt = CInt(size / aspect)
                X = 0
                ' Assigning the Double from / to an Integer rounds half to even, so an odd gap
                ' such as 85/2 = 42.5 gives 42.
                Y = (size - hgt) / 2
            Else
                ' The image is taller than it is wide.
                wid = CInt(size * aspect)
                hgt = size
                X = (size - wid) / 2
                Y = 0
            End If
        End If

        ' Draw the image onto the new bitmap.
        gr_dest.InterpolationMode = _
            InterpolationMode.HighQualityBicubic
        gr_dest.DrawImage(img, X, Y, wid, hgt)
        gr_dest.Flush()

        ' Return an Icon.
        Return Icon.FromHandle(bm.GetHicon)
    End Function

    ''' <summary>
    ''' Always scales from OriginalImage rather than from the image currently shown, so stepping
    ''' through zoom levels does not build up resampling loss. For example, an 800x600 original at
    ''' 75 becomes 600x450.
    ''' </summary>
    Public Sub ZoomImage(ByRef ZoomValue As Integer)

        Dim newBitmap As System.Drawing.Bitmap
        Dim gr_dest As System.Drawing.Graphics

        Dim OriginalImage As Image = Files.Item(SelectedImageBox).OriginalImage
        ' The Bitmap(Image, width, height) constructor does the scaling here.
        newBitmap = New Bitmap(OriginalImage, CInt(OriginalImage.Width * ZoomValue / 100), CInt(OriginalImage.Height * ZoomValue / 100))
        gr_dest = Graphics.FromImage(newBitmap)
        gr_dest.InterpolationMode = InterpolationMode.HighQualityBicubic

        ' The displayed image is captured before it is replaced, so it can be released afterwards.
        Dim previousImage As Image = Files.Item(SelectedImageBox).ImageBox.Image
        Files.Item(SelectedImageBox).ImageBox.Image = Nothing
        Files.Item(SelectedImageBox).ImageBox.Image = newBitmap
        gr_dest.Dispose()
        ' OriginalImage is shown at level 0 and zoomed from, so only earlier copies are released.
        If previousImage IsNot OriginalImage Then
            previousImage.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Maps the tab index to its Files key, adding 1 because the Collection is 1-based. This
    ''' happens only when there is more than one tab; SelectedIndexChanged also handles the
    ''' single-tab case.
    ''' </summary>
    Private Sub TabCell_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabCell.Selected

        If TabCell.TabPages.Count > 1 Then

            SelectedImageBox = TabCell.SelectedIndex + 1
        End If

    End Sub

    Private Sub TabCell_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabCell.SelectedIndexChanged

        ' With several tabs, this updates the key and the title, then sets the zoom buttons from
        ' the newly shown page's level, so its limits of 3 and -3 are respected.
        If TabCell.TabPages.Count > 1 Then

            SelectedImageBox = TabCell.SelectedIndex + 1

            ' A page with no file name is titled "Untitled".
            If Files.Item(SelectedImageBox).FileName = Nothing Then
                Me.Text = "Untitled" & " - " & My.Application.Info.ProductName
            Else
                Dim fInfo As New FileInfo(Files.Item(SelectedImageBox).FileName)
                Me.Text = fInfo.Name & " - " & My.Application.Info.ProductName
            End If


            If Files.Item(SelectedImageBox).ZoomLevel = 3 Then
                ToolStripButton5.Enabled = False
                ToolStripButton6.Enabled = True
            ElseIf Files.Item(SelectedImageBox).ZoomLevel = -3 Then
                ToolStripButton6.Enabled = False
                ToolStripButton5.Enabled = True

            Else
                ToolStripButton6.Enabled = True
                ToolStripButton5.Enabled = True

            End If

            ' Focus goes to the picture box of the page just selected.
            Files.Item(SelectedImageBox).ImageBox.Focus()

        ElseIf TabCell.TabPages.Count < 3 Then

            ' Reached with zero or one tab, also while a closed tab is being removed, when
            ' SelectedImageBox may still name the closed page, so the key is taken from the tab
            ' shown before any page is read. With no tabs, SelectedIndex is -1, so this sets 0 and
            ' there is no page to read.
            SelectedImageBox = TabCell.SelectedIndex + 1
            If SelectedImageBox = 0 Then
                Return
            End If

            If Files.Item(SelectedImageBox).ZoomLevel = 3 Then
                ToolStripButton5.Enabled = False
                ToolStripButton6.Enabled = True
            ElseIf Files.Item(SelectedImageBox).ZoomLevel = -3 Then
                ToolStripButton6.Enabled = False
                ToolStripButton5.Enabled = True

            Else
                ToolStripButton6.Enabled = True
                ToolStripButton5.Enabled = True

            End If


            Return

        Else
            Return
        End If

    End Sub

    ''' <summary>
    ''' Removes the Files entry at SelectedImageBox and the selected tab together, so both lists
    ''' shift down by one and stay aligned. This relies on SelectedImageBox being SelectedIndex + 1.
    ''' </summary>
    Private Sub CloseTabButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTabButton.Click

        Dim currentIndex As Integer = 0

        currentIndex = TabCell.SelectedIndex

        Files.Remove(SelectedImageBox)
        TabCell.TabPages.Remove(TabCell.SelectedTab)
        ' Asks for the same position again, so the tab that slid into the closed tab's place
        ' becomes current.
        TabCell.SelectedIndex = currentIndex

        ' With no tabs left, every command that reads Files.Item(SelectedImageBox) is disabled,
        ' because there is no entry for it to read.
        If TabCell.TabPages.Count < 1 Then

            CloseTabButton.Visible = False

            SaveImageAsToolStripMenuItem.Enabled = False
            ToolStripButton3.Enabled = False
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            ToolStripButton6.Enabled = False
            ResizeToolStripButton.Enabled = False

        End If

        ' Redoes the layout from MainForm_Resize so the remaining tabs share the strip width.
        Dim denom As Integer = 0
        Dim loc As New Point
        Dim sz As New Size

        loc.X = Me.Width - 40
        loc.Y = -1
        CloseTabButton.Location = loc

        sz.Height = 24
        denom = TabCell.Width - 32
        If TabCell.TabCount > 0 Then
            sz.Width = CInt(denom / TabCell.TabCount)
        Else
            sz.Width = TabCell.Width
        End If

        TabCell.ItemSize = sz

    End Sub


End Class
