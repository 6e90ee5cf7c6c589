Imports System.Drawing.Imaging

''' <summary>
''' Runs MainForm as the program creates it and uses it through its menus, buttons and dialogs.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random folder under the temp path, made in the constructor
    ''' and deleted with its contents in Dispose, so one test's images never meet another's.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' Set by StartForm or by a test itself; several tests close or dispose it before Dispose runs.
    ''' </summary>
    Private Form As Image_Viewer.MainForm

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' With no arguments the application has an empty command line, so a test opens only the
        ' files it chooses; CommandLineImage_IsShownAtStart sets its own afterwards.
        SetCommandLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Exit_ClosesTheWindow and the closing tests leave Form disposed, so only a live form is
        ' closed here.
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then
            Form.Close()
        End If
        ' The recursive delete also removes the files the Save As test writes into the folder.
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' My.Application.CommandLineArgs are the test runner's own here, so each test sets them.
    ''' </summary>
    Private Sub SetCommandLine(ByVal ParamArray args() As String)
        ' CommandLineArgs is read-only, so the non-public instance property InternalCommandLine of
        ' ConsoleApplicationBase is set by reflection on the program's application object; calling
        ' with no arguments gives an empty collection.
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .SetValue(Image_Viewer.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args))
    End Sub

    ''' <summary>
    ''' Shows the default instance of MainForm, which is the form the program's start creates.
    ''' </summary>
    Private Sub StartForm()
        ' The default instance is created on first access and built anew once the earlier one is
        ' disposed, so every StartForm after a Close gets a fresh form that runs its load again.
        Form = Image_Viewer.My.MyProject.Forms.MainForm
        Form.Show()
        ' DoEvents lets the queued load and show messages run before the test starts clicking.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes a white image with a red top-left pixel, in the format that the name's extension gives.
    ''' </summary>
    Private Function MakeImage(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As String
        Dim path As String = IO.Path.Combine(Folder, name)
        ' The single red pixel at (0, 0) is what lets the rotate test tell which way the image
        ' turned.
        Using bm As New Bitmap(width, height, PixelFormat.Format24bppRgb)
            Using gr As Graphics = Graphics.FromImage(bm)
                gr.Clear(Color.White)
            End Using
            bm.SetPixel(0, 0, Color.Red)
            ' Any name not ending in the lower-case ".jpg" is saved as PNG data.
            bm.Save(path, If(name.EndsWith(".jpg"), ImageFormat.Jpeg, ImageFormat.Png))
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Runs answer on the next modal dialog, once the click that opens it is made. Mono's file
    ''' dialog fills in thumbnails from another thread and deadlocks if it is accepted meanwhile,
    ''' so the dialog is left a few ticks of the message loop first.
    ''' </summary>
    Private Sub WhenDialogShows(ByVal answer As Action(Of Form))
        ' The Windows Forms timer raises Tick on the UI thread inside whichever message loop is
        ' running, including a modal dialog's, so it must be started before the click that blocks
        ' in ShowDialog.
        Dim t As New Timer With {.Interval = 50}
        Dim ticks As Integer = 0
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   ' Ticks count only while a modal form is open, and Return stops
                                   ' the loop so each tick counts once; at 50 ms a tick, answer
                                   ' runs on the fifth, about 250 ms after the dialog appears.
                                   If f.Modal Then
                                       ticks += 1
                                       ' The test is for exactly 5, so answer runs once even if a
                                       ' tick arrives before Stop takes effect.
                                       If ticks = 5 Then
                                           t.Stop()
                                           answer(f)
                                       End If
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Types the names into the file dialog's name box, picks the type and accepts.
    ''' </summary>
    Private Sub AnswerFileDialog(ByVal filterIndex As Integer, ByVal ParamArray paths() As String)
        WhenDialogShows(Sub(d)
                            ' The combo boxes are taken in the order of the dialog's Controls
                            ' collection: the first is used as the file-type list and the second
                            ' as the name box.
                            Dim boxes = d.Controls.OfType(Of ComboBox)().ToList()
                            ' filterIndex counts from 1 as FileDialog.FilterIndex does, while
                            ' SelectedIndex counts from 0, so filter 4 selects item 3.
                            boxes(0).SelectedIndex = filterIndex - 1
                            ' Several names are typed each in quotes and separated by spaces, so a
                            ' and b become "a" "b"; a single name goes in bare.
                            boxes(1).Text = If(paths.Length = 1, paths(0), """" & String.Join(""" """, paths) & """")
                            ' Clicking the dialog's AcceptButton accepts it just as the user
                            ' pressing OK would.
                            CType(d.AcceptButton, Button).PerformClick()
                        End Sub)
    End Sub

    Private Sub OpenImages(ByVal ParamArray paths() As String)
        ' The answer is queued before the click because the menu item's click does not return
        ' until the dialog closes.
        AnswerFileDialog(1, paths)
        Form.OpenImageToolStripMenuItem.PerformClick()
    End Sub

    Private Function Page(ByVal index As Integer) As Image_Viewer.ImagePage
        ' The cast throws InvalidCastException if the tab at index is not an ImagePage.
        Return CType(Form.TabCell.TabPages(index), Image_Viewer.ImagePage)
    End Function

    Private Function Shown() As Image
        ' Returns what the selected page's box now holds, which after zooming, rotating or
        ' resizing is the changed image rather than OriginalImage.
        Return CType(Form.TabCell.SelectedTab, Image_Viewer.ImagePage).ImageBox.Image
    End Function

    <Fact>
    Public Sub Start_RestoresTheWindowSizeAndMaximizedState()
        ' The settings are written before the form exists so its load reads them; Window_Max is
        ' false first so the saved size applies to a normal window.
        Image_Viewer.My.MySettings.Default.Window_Max = False
        Image_Viewer.My.MySettings.Default.Window_Size = New Size(700, 500)
        StartForm()
        Assert.Equal(New Size(700, 500), Form.Size)
        ' Closing disposes the shown form, so the next access to the default instance builds a new
        ' one that reads Window_Max = True.
        Form.Close()

        ' Without a window manager Mono reads the state back from X, where no window maximizes,
        ' so it is read while the window is being shown.
        Dim state As FormWindowState
        Image_Viewer.My.MySettings.Default.Window_Max = True
        Form = Image_Viewer.My.MyProject.Forms.MainForm
        AddHandler Form.Shown, Sub() state = Form.WindowState
        Form.Show()
        ' If Shown never fired, state would keep its default Normal and this assertion would fail.
        Assert.Equal(FormWindowState.Maximized, state)
    End Sub

    <Fact>
    Public Sub Closing_SavesTheWindowSizeAndLocation()
        ' Starting from true means a false value after Reload must have been written when the form
        ' closed.
        Image_Viewer.My.MySettings.Default.Window_Max = True
        StartForm()
        Form.Size = New Size(720, 530)
        Dim loc As Point = Form.Location
        Form.Close()

        ' Reload drops the in-memory values and rereads the stored ones, so the assertions see
        ' what closing actually saved.
        Image_Viewer.My.MySettings.Default.Reload()
        Assert.False(Image_Viewer.My.MySettings.Default.Window_Max)
        Assert.Equal(New Size(720, 530), Image_Viewer.My.MySettings.Default.Window_Size)
        Assert.Equal(loc, Image_Viewer.My.MySettings.Default.Window_Loc)
    End Sub

    <Fact>
    Public Sub OpenImage_AddsATabPerFileAndShowsTheLast()
        StartForm()
        ' One dialog answer opens both files; the last, b.jpg, is expected to be selected and
        ' shown at its own 120x90.
        OpenImages(MakeImage("a.png", 200, 100), MakeImage("b.jpg", 120, 90))

        Assert.Equal({"a.png", "b.jpg"}, Form.TabCell.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.Equal(1, Form.TabCell.SelectedIndex)
        Assert.Equal("b.jpg - Image Viewer", Form.Text)
        Assert.Equal(New Size(120, 90), Shown().Size)
        ' With a page open, the close button, Save As, both rotate buttons (3 and 4) and both zoom
        ' buttons (5 in, 6 out) are expected to be on.
        Assert.True(Form.CloseTabButton.Visible)
        Assert.True(Form.SaveImageAsToolStripMenuItem.Enabled)
        Assert.True(Form.ToolStripButton3.Enabled AndAlso Form.ToolStripButton4.Enabled)
        Assert.True(Form.ToolStripButton5.Enabled AndAlso Form.ToolStripButton6.Enabled)
    End Sub

    <Fact>
    Public Sub Zoom_StepsByAQuarterFromTheOriginalAndTurnsOffAtTheLimits()
        StartForm()
        OpenImages(MakeImage("a.png", 200, 100))

        ' Each step in adds a quarter of the original 200 px width, giving 250, 300 and 350 at
        ' levels 1 to 3; at level 3 the in button turns off.
        For Each width As Integer In {250, 300, 350}
            Form.ToolStripButton5.PerformClick()
            Assert.Equal(width, Shown().Width)
        Next
        Assert.False(Form.ToolStripButton5.Enabled)

        ' Stepping out walks down to level -3, 200 × (1 − 3/4) = 50 px, with the in button on at
        ' every step.
        For Each width As Integer In {300, 250, 200, 150, 100, 50}
            Form.ToolStripButton6.PerformClick()
            Assert.Equal(width, Shown().Width)
            Assert.True(Form.ToolStripButton5.Enabled)
        Next
        Assert.False(Form.ToolStripButton6.Enabled)
        Assert.Equal(-3, Page(0).ZoomLevel)

        Form.ToolStripButton5.PerformClick()
        Form.ToolStripButton5.PerformClick()
        Assert.True(Form.ToolStripButton6.Enabled)
        Form.ToolStripButton5.PerformClick()
        ' Back at level 0 the box must hold the OriginalImage object itself, not a rescaled copy
        ' of it.
        Assert.Same(Page(0).OriginalImage, Shown())
    End Sub

    <Fact>
    Public Sub Rotate_TurnsTheShownImageEitherWay()
        StartForm()
        OpenImages(MakeImage("a.png", 200, 100))

        ' Button 4 turns the 200x100 image a quarter clockwise, so the red top-left pixel lands at
        ' the top right of the 100x200 result, (99, 0).
        Form.ToolStripButton4.PerformClick()
        Assert.Equal(New Size(100, 200), Shown().Size)
        Assert.Equal(Color.Red.ToArgb(), CType(Shown(), Bitmap).GetPixel(99, 0).ToArgb())

        ' Two presses of button 3 make a half turn from there: (99, 0) becomes (100 − 1 − 99, 200
        ' − 1 − 0) = (0, 199).
        Form.ToolStripButton3.PerformClick()
        Form.ToolStripButton3.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), CType(Shown(), Bitmap).GetPixel(0, 199).ToArgb())
    End Sub

    <Fact>
    Public Sub SaveImageAs_WritesTheChosenFormatAsShown()
        StartForm()
        OpenImages(MakeImage("a.png", 200, 100))
        ' One zoom step first, so the file must hold the shown 250x125 image rather than the
        ' 200x100 original.
        Form.ToolStripButton5.PerformClick()

        Dim target As String = IO.Path.Combine(Folder, "saved.jpg")
        ' Filter 4 is expected to be JPEG in the Save As list.
        AnswerFileDialog(4, target)
        Form.SaveImageAsToolStripMenuItem.PerformClick()

        Using saved As Image = Image.FromFile(target)
            Assert.Equal(ImageFormat.Jpeg, saved.RawFormat)
            Assert.Equal(New Size(250, 125), saved.Size)
        End Using

        ' Icons have no encoder of their own, so the icon filter must still write icon data.
        target = IO.Path.Combine(Folder, "saved.ico")
        AnswerFileDialog(3, target)
        Form.SaveImageAsToolStripMenuItem.PerformClick()
        ' An icon file starts with a zero reserved word and a type word of 1, both little-endian,
        ' so its first four bytes read 0, 0, 1, 0.
        Assert.Equal({0, 0, 1, 0}, IO.File.ReadAllBytes(target).Take(4).Select(Function(b) CInt(b)))
    End Sub

    <Fact>
    Public Sub Resize_OffersTheBoxSizeAndScalesTheShownImageToTheEnteredOne()
        StartForm()
        OpenImages(MakeImage("a.png", 200, 100))
        Dim offered As Size
        WhenDialogShows(Sub(d)
                            Dim dialog = CType(d, Image_Viewer.ResizeImageDialog)
                            ' The boxes are read before anything is typed, to capture the size the
                            ' form offers.
                            offered = New Size(CInt(dialog.WBox.Text), CInt(dialog.HBox.Text))
                            dialog.WBox.Text = "80"
                            dialog.HBox.Text = "30"
                            dialog.OK_Button.PerformClick()
                        End Sub)
        Form.ResizeToolStripButton.PerformClick()

        ' The offered size is that of the picture box, which fills the page, not the image's own
        ' 200x100.
        Assert.Equal(Page(0).ImageBox.Size, offered)
        Assert.Equal(New Size(80, 30), Shown().Size)
    End Sub

    <Fact>
    Public Sub SelectingATab_MakesTheCommandsTitleAndZoomButtonsFollowIt()
        StartForm()
        OpenImages(MakeImage("a.png", 200, 100), MakeImage("b.png", 120, 90))
        ' Three steps put the selected page, b.png, at level 3, turning the in button off.
        For i As Integer = 1 To 3
            Form.ToolStripButton5.PerformClick()
        Next
        Assert.False(Form.ToolStripButton5.Enabled)

        ' Page a is still at level 0, so the in button must come back on: the buttons follow each
        ' page's own ZoomLevel.
        Form.TabCell.SelectedIndex = 0
        Assert.Equal("a.png - Image Viewer", Form.Text)
        Assert.True(Form.ToolStripButton5.Enabled)
        Form.ToolStripButton5.PerformClick()
        Assert.Equal(250, Page(0).ImageBox.Image.Width)
        ' b.png keeps its level 3, 120 + 3 × 30 = 210 px, while a goes from 200 to 250.
        Assert.Equal(210, Page(1).ImageBox.Image.Width)
    End Sub

    <Fact>
    Public Sub CloseTab_LeavesTheOtherPageWorkingAndWithNoneTurnsTheCommandsOff()
        StartForm()
        OpenImages(MakeImage("a.png", 200, 100), MakeImage("b.png", 120, 90))

        ' The selected page, b.png, is closed; Files must shrink with the tabs and page a must
        ' still zoom from its own original.
        Form.CloseTabButton.PerformClick()
        Assert.Equal(1, Form.Files.Count)
        Assert.Same(Page(0), Form.TabCell.SelectedTab)
        Form.ToolStripButton5.PerformClick()
        Assert.Equal(250, Shown().Width)

        ' With the last page gone, the close button is hidden and every image command checked
        ' below is off.
        Form.CloseTabButton.PerformClick()
        Assert.Equal(0, Form.TabCell.TabCount)
        Assert.False(Form.CloseTabButton.Visible)
        Assert.False(Form.SaveImageAsToolStripMenuItem.Enabled)
        Assert.False(Form.ToolStripButton3.Enabled OrElse Form.ToolStripButton4.Enabled)
        Assert.False(Form.ToolStripButton5.Enabled OrElse Form.ToolStripButton6.Enabled)
    End Sub

    <Fact>
    Public Sub CommandLineImage_IsShownAtStart()
        ' The path is the only argument when the form is created, so its load is expected to open
        ' it as the first page.
        SetCommandLine(MakeImage("a.jpg", 200, 100))
        StartForm()

        Assert.Equal("a.jpg", Page(0).Text)
        Assert.Equal(New Size(200, 100), Shown().Size)
        Assert.True(Form.ToolStripButton4.Enabled AndAlso Form.ToolStripButton5.Enabled)
        Form.ToolStripButton5.PerformClick()
        Assert.Equal(250, Shown().Width)
    End Sub

    <Fact>
    Public Sub Toolbar_StaysBelowTheMenu()
        StartForm()
        Form.Size = New Size(800, 600)
        ' DoEvents lets the resize layout run before the toolbar's top is compared with the menu's
        ' bottom.
        Application.DoEvents()
        Assert.Equal(Form.MenuStrip1.Bottom, Form.ToolStrip2.Top)
    End Sub

    <Fact>
    Public Sub FullScreen_TogglesBorderTopMostAndTheExitItem()
        StartForm()
        ' ToolStripMenuItem2 toggles full screen: the first click drops the border, keeps the
        ' window on top and shows ExitToolStripMenuItem; the second must undo all three.
        Form.ToolStripMenuItem2.PerformClick()
        Assert.Equal(FormBorderStyle.None, Form.FormBorderStyle)
        Assert.True(Form.TopMost)
        Assert.True(Form.ExitToolStripMenuItem.Visible)

        Form.ToolStripMenuItem2.PerformClick()
        Assert.Equal(FormBorderStyle.Sizable, Form.FormBorderStyle)
        Assert.False(Form.TopMost)
        Assert.False(Form.ExitToolStripMenuItem.Visible)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindow()
        StartForm()
        Form.ExitToolStripMenuItem1.PerformClick()
        ' A form shown modelessly is disposed when it closes, so IsDisposed shows that Exit closed
        ' it.
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub About_ShowsTheProductNameAndClosesWithItsButton()
        StartForm()
        Dim text As String = Nothing
        WhenDialogShows(Sub(d)
                            text = CType(d, Image_Viewer.AboutForm).NameLabel.Text
                            CType(d.AcceptButton, Button).PerformClick()
                        End Sub)
        Form.ToolStripMenuItem1.PerformClick()
        ' NameLabel holds the product name, a space and the version, so only the prefix is
        ' checked.
        Assert.StartsWith("Image Viewer ", text)
        ' The about box closes through its AcceptButton, after which the default AboutForm
        ' instance must not be visible.
        Assert.False(Image_Viewer.My.MyProject.Forms.AboutForm.Visible)
    End Sub

End Class
