Imports System.Drawing.Imaging

''' <summary>
''' Each test drives its own frmMain through the UI helpers. Test parallelization is off for the
''' assembly, so one test's timer-driven dialog answers and clipboard reads never meet another
''' test's forms.
''' </summary>
Public Class frmMainTests

    'Each pixel of the picture shown has the colour expected(x, y).
    Private Shared Sub AssertShown(ByVal form As frmMain, ByVal expected As Func(Of Integer, Integer, Color))
        ' The check reads what the form shows, not the file. Colours are compared by ToArgb
        ' because Color equality also weighs whether a colour is named, so Color.Black would not
        ' equal a black read from a bitmap.
        Dim shown As Bitmap = CType(form.ctlImage.BackgroundImage, Bitmap)
        For y As Integer = 0 To shown.Height - 1
            For x As Integer = 0 To shown.Width - 1
                Assert.Equal(expected(x, y).ToArgb, shown.GetPixel(x, y).ToArgb)
            Next
        Next
    End Sub

    Private Shared Sub RunWhitenoir(ByVal form As frmMain)
        ' The button is expected to turn off while the run goes on, so its coming back on marks
        ' the end.
        form.cmdDo.PerformClick()
        ' Until pumps messages for up to 20 seconds, which lets the run's updates reach the form,
        ' and the test fails if the button stays off.
        Assert.True(Until(Function() form.cmdDo.Enabled), "the run never ended")
    End Sub

    'The picture is shown, and Whitenoir and Copy are on while Revert and Save are off.
    Private Shared Sub AssertLoaded(ByVal form As frmMain, ByVal size As Size)
        Assert.Equal(size, form.ctlImage.BackgroundImage.Size)
        ' And and Or evaluate both sides, so every button named is checked.
        Assert.True(form.cmdDo.Enabled And form.cmdCopy.Enabled)
        Assert.False(form.cmdRevert.Enabled Or form.cmdSave.Enabled)
    End Sub

    <Fact>
    Public Sub Start_OpensTheMainWindowWithItsPicturesAndIcon()
        ' Results are gathered inside the timer callback and asserted only after Run returns. The
        ' callback therefore always closes the window and lets Run end, even when a check would
        ' fail.
        Dim main As frmMain = Nothing, pictures As Boolean, threshold As String = Nothing
        ' The first visible open form is taken, and closing it ends the message loop that Run
        ' started.
        WhenForm(Function(f) f.Visible, Sub(f)
                                            main = TryCast(f, frmMain)
                                            If main IsNot Nothing Then
                                                ' This is true only when all six pictures, the icon
                                                ' included, are present.
                                                pictures = main.Icon IsNot Nothing AndAlso main.ctlLogo.Image IsNot Nothing AndAlso main.cmdOpen.Image IsNot Nothing AndAlso main.ctlGradient.BackgroundImage IsNot Nothing AndAlso main.ctlSplitter.BackgroundImage IsNot Nothing AndAlso main.ctlImage.BackgroundImage IsNot Nothing
                                                threshold = main.ctlSplitterTextBox.Text
                                            End If
                                            f.Close()
                                        End Sub)
        ' Run starts the application as its entry point would, with no command-line arguments, and
        ' returns once the main window is closed.
        Whitenoir.My.MyProject.Application.Run(New String() {})
        Assert.NotNull(main)
        Assert.True(pictures)
        Assert.Equal("50", threshold)
    End Sub

    <Fact>
    Public Sub About_OpensFromTheLogoWithNameAndVersionAndCloses()
        Using form As frmMain = ShowMain()
            Dim text As String = Nothing
            ' The answer is armed before the click because the dialog opens modally inside Raise.
            ' The timer ticks in that modal loop, reads the label and clicks OK, which closes the
            ' dialog and lets Raise return.
            WhenDialog(Sub(f)
                           Dim dialog As about = CType(f, about)
                           text = dialog.lblName.Text
                           dialog.cmdOK.PerformClick()
                       End Sub)
            Raise(form.ctlLogo, "OnClick", EventArgs.Empty)
            ' about_Load builds this text from the title and the major and minor version parts.
            Assert.Equal("Whitenoir v1.2", text)
        End Using
    End Sub

    <Fact>
    Public Sub Open_ShowsThePictureCentredWhenSmallerAndZoomedOtherwise()
        Using form As frmMain = ShowMain()
            ' LoadImage is private, so it is called by reflection with the new file's path. A 40
            ' by 30 picture is expected to fit inside ctlImage, which gives Center.
            CallPrivate(form, "LoadImage", NewPicture(40, 30, PixelFormat.Format24bppRgb, AddressOf Grey))
            AssertLoaded(form, New Size(40, 30))
            Assert.Equal(ImageLayout.Center, form.ctlImage.BackgroundImageLayout)

            ' A picture ten pixels taller than the control must switch the layout to Zoom.
            CallPrivate(form, "LoadImage", NewPicture(40, form.ctlImage.Height + 10, PixelFormat.Format24bppRgb, AddressOf Grey))
            Assert.Equal(ImageLayout.Zoom, form.ctlImage.BackgroundImageLayout)
            ' Growing the form by 100 pixels is expected to make room for the picture again. Until
            ' waits up to 2 seconds for the layout to switch back to Center before the assertion.
            form.Height += 100
            Until(Function() form.ctlImage.BackgroundImageLayout = ImageLayout.Center, 2)
            Assert.Equal(ImageLayout.Center, form.ctlImage.BackgroundImageLayout)
        End Using
    End Sub

    <Fact>
    Public Sub Open_HarmlessMistakesShowTheMessageAndLoadNothing()
        Using form As frmMain = ShowMain()
            ' The start image is kept so the test can prove that a refused load leaves the very
            ' same object in place.
            Dim start As Image = form.ctlImage.BackgroundImage
            Dim folder As String = IO.Path.GetDirectoryName(NewPicture(4, 4, PixelFormat.Format24bppRgb, AddressOf Grey))
            ' This copy of a valid PNG has no extension, and the next file has a .png name but
            ' holds text. Both are expected to be refused.
            Dim noStop As String = IO.Path.Combine(folder, "picture")
            IO.File.Copy(IO.Path.Combine(folder, "picture.png"), noStop)
            Dim notPicture As String = IO.Path.Combine(folder, "notes.png")
            IO.File.WriteAllText(notPicture, "not a picture")

            For Each path As String In New String() {noStop, notPicture}
                Dim message As String = Nothing
                ' The answer is armed before each load because the message box blocks LoadImage in
                ' its modal loop until the callback closes it.
                WhenDialog(Sub(f)
                               message = f.Text
                               f.Close()
                           End Sub)
                CallPrivate(form, "LoadImage", path)
                Assert.Equal("Issue", message)
                Assert.Same(start, form.ctlImage.BackgroundImage)
                ' A refused load must also leave Whitenoir off.
                Assert.False(form.cmdDo.Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Drop_APictureFileLoadsItAsOpenDoes()
        Using form As frmMain = ShowMain()
            Dim data As New DataObject(DataFormats.FileDrop, New String() {NewPicture(40, 30, PixelFormat.Format32bppArgb, AddressOf Grey)})
            ' Copy and Move are both offered, and OnDragEnter is expected to pick Copy for a file
            ' drop.
            Dim e As New DragEventArgs(data, 0, 10, 10, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Assert.True(form.ctlImage.AllowDrop)
            Raise(form.ctlImage, "OnDragEnter", e)
            Assert.Equal(DragDropEffects.Copy, e.Effect)
            Raise(form.ctlImage, "OnDragDrop", e)
            AssertLoaded(form, New Size(40, 30))

            'While a run goes on, Open is off and so a drop is refused.
            form.cmdDo.PerformClick()
            ' The effect is reset so the assertion cannot pass on the Copy left over from the
            ' first enter.
            e.Effect = DragDropEffects.None
            Raise(form.ctlImage, "OnDragEnter", e)
            Assert.Equal(DragDropEffects.None, e.Effect)
            ' Waiting for the run to end keeps the form from being disposed while the run is still
            ' working.
            Assert.True(Until(Function() form.cmdDo.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub Threshold_DraggingTheSplitterMovesTheValueAndTheBoundary()
        Using form As frmMain = ShowMain()
            Dim width As Integer = form.ctlLight.Width
            ' The press is at x 5 and the move at x 45, a drag of 40 pixels. So ctlLight must
            ' widen by exactly 40, and the threshold must rise above its start of 50.
            Raise(form.ctlSplitter, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Raise(form.ctlSplitter, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 45, 5, 0))
            Assert.Equal(width + 40, form.ctlLight.Width)
            Assert.True(CInt(form.ctlSplitterTextBox.Text) > 50)
        End Using
    End Sub

    <Fact>
    Public Sub Threshold_TheSplitterStopsAtTheEndsOfTheGradient()
        Using form As frmMain = ShowMain()
            Dim gradient As Rectangle = form.ctlGradient.Bounds
            ' This offset of the splitter from its number label must still hold after the splitter
            ' is stopped at an end.
            Dim label As Integer = form.ctlSplitter.Left - form.ctlSplitterTextBox.Left
            ' Each pass makes 100 moves of 10 pixels, up to 1000 pixels one way and then the
            ' other.
            For Each steps As Integer In New Integer() {10, -10}
                For i As Integer = 1 To 100
                    'The number label starts the same drag as the splitter.
                    Raise(form.ctlSplitterTextBox, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                    ' Each press at x 5 followed by a move to 5 plus steps drags by steps pixels
                    ' from wherever the splitter now is.
                    Raise(form.ctlSplitterTextBox, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5 + steps, 5, 0))
                Next
                Dim value As Integer = CInt(form.ctlSplitterTextBox.Text)
                Assert.InRange(value, 0, 100)
                ' The splitter's left edge may sit up to 2 pixels before the gradient, but its
                ' right edge must stay inside it.
                Assert.True(form.ctlSplitter.Left >= gradient.Left - 2 And form.ctlSplitter.Right < gradient.Right)
                Assert.Equal(label, form.ctlSplitter.Left - form.ctlSplitterTextBox.Left)
                If steps > 0 Then Assert.True(value > 90) Else Assert.True(value < 10)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Colours_TheChosenColourReachesTheBarAndItsSwatch()
        Using form As frmMain = ShowMain()
            For Each pick As Control In New Control() {form.ctlDark, form.cmdLight}
                ' The picker's colour is set before the dialog gets OK, as if the user chose red.
                ' The same callback answers for both the dark bar and the light button.
                WhenDialog(Sub(f)
                               form.colourPicker.Color = Color.Red
                               f.DialogResult = DialogResult.OK
                           End Sub)
                Raise(pick, "OnClick", EventArgs.Empty)
            Next
            Assert.Equal(Color.Red.ToArgb, form.ctlDark.BackColor.ToArgb)
            Assert.Equal(Color.Red.ToArgb, form.lblDarkColour.BackColor.ToArgb)
            Assert.Equal(Color.Red.ToArgb, form.ctlLight.BackColor.ToArgb)
            Assert.Equal(Color.Red.ToArgb, form.lblLightColour.BackColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Whitenoir_TurnsEachPixelDarkAtOrAboveTheThresholdAndLightBelowIt()
        Using form As frmMain = ShowMain()
            ' Grey gives each of the 16 by 16 pixels the level x + 16y, so each level from 0 to
            ' 255 appears once.
            CallPrivate(form, "LoadImage", NewPicture(16, 16, PixelFormat.Format24bppRgb, AddressOf Grey))
            ' With a white light colour, the result must be plain black and white, and the test
            ' expects the dark colour to be black from the start.
            form.ctlLight.BackColor = Color.White
            RunWhitenoir(form)
            'Grey 128 has a darkness of 50 and 129 one of 49.
            AssertShown(form, Function(x, y) If(Grey(x, y).R <= 128, Color.Black, Color.White))
            ' The end of a run must turn on Open, Revert, Save and the splitter.
            Assert.True(form.cmdOpen.Enabled And form.cmdRevert.Enabled And form.cmdSave.Enabled And form.ctlSplitter.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Revert_ShowsTheOriginalAgainAfterARunOnA32BitPicture()
        Using form As frmMain = ShowMain()
            CallPrivate(form, "LoadImage", NewPicture(16, 16, PixelFormat.Format32bppArgb, AddressOf Grey))
            ' The loaded image is expected to keep its 32-bit ARGB format.
            Assert.Equal(PixelFormat.Format32bppArgb, form.ctlImage.BackgroundImage.PixelFormat)
            RunWhitenoir(form)
            form.cmdRevert.PerformClick()
            ' Every pixel must match the original grey exactly, not just look close.
            AssertShown(form, AddressOf Grey)
            ' After a revert there is no result left to save, so Save must be off.
            Assert.False(form.cmdSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Copy_PutsTheResultOnTheClipboard()
        Using form As frmMain = ShowMain()
            ' An all-white picture has a darkness of 0, below the threshold of 50, so every result
            ' pixel must take the light colour.
            CallPrivate(form, "LoadImage", NewPicture(24, 12, PixelFormat.Format24bppRgb, Function(x, y) Color.White))
            RunWhitenoir(form)
            form.cmdCopy.PerformClick()
            Assert.True(Clipboard.ContainsImage())
            Dim copied As Bitmap = CType(ClipboardImage(), Bitmap)
            Assert.Equal(New Size(24, 12), copied.Size)
            ' Pixel (3, 3) stands for any pixel, since all of them are light.
            Assert.Equal(form.ctlLight.BackColor.ToArgb, copied.GetPixel(3, 3).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Save_WritesBesideTheOriginalSkippingNamesThatExist()
        Using form As frmMain = ShowMain()
            Dim path As String = NewPicture(8, 8, PixelFormat.Format24bppRgb, Function(x, y) Color.White)
            Dim folder As String = IO.Path.GetDirectoryName(path)
            ' A text file already holds picture_2.png, so the second save must skip that name.
            IO.File.WriteAllText(IO.Path.Combine(folder, "picture_2.png"), "taken")
            CallPrivate(form, "LoadImage", path)
            RunWhitenoir(form)
            Dim messages As New List(Of String)
            ' The first save takes suffix 1. The second finds 1 and 2 in use and takes 3.
            For Each expected As String In New String() {"picture_1.png", "picture_3.png"}
                WhenDialog(Sub(f)
                               messages.Add(f.Text)
                               f.Close()
                           End Sub)
                form.cmdSave.PerformClick()
                Using saved As New Bitmap(IO.Path.Combine(folder, expected))
                    ' Pixel (4, 4) of the white 8 by 8 picture must hold the light colour in each
                    ' saved file.
                    Assert.Equal(form.ctlLight.BackColor.ToArgb, saved.GetPixel(4, 4).ToArgb)
                End Using
            Next
            Assert.Equal(New String() {"Success", "Success"}, messages)
            ' The file already at picture_2.png must be left untouched.
            Assert.Equal("taken", IO.File.ReadAllText(IO.Path.Combine(folder, "picture_2.png")))
        End Using
    End Sub

End Class
