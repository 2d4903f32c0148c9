' Turns a loaded picture into a two-colour image: each pixel whose darkness reaches a threshold
' set by a draggable splitter becomes the dark colour, and the rest become the light colour.
' Pressing the run button copies the settings off the controls, builds a QuikImage from the
' original and starts a worker thread. Meanwhile a one-second timer on the UI thread copies the
' half-done picture as a preview. The worker and the timer share the QuikImage under objLock, and
' objPresentState tells the timer when the run has ended so it can show the result and re-enable
' the controls. A result can be reverted, copied to the clipboard or saved beside the source file
' under a numbered name.
Imports System.Drawing.Drawing2D
Imports System.Threading

Public Class frmMain

    ''' <summary>
    ''' Guards objQuikImage: the worker holds it while writing each pixel and the timer holds it
    ''' while copying a preview, so a copy never lands in the middle of a write.
    ''' </summary>
    Private objLock As New Object

    ''' <summary>
    ''' Set by the timer while it copies; the worker waits on the lock while it is True and is woken
    ''' by PulseAll.
    ''' </summary>
    Private blnWait As Boolean = False
    ''' <summary>
    ''' Written by both threads: Updating when a run starts, and Nowt when the worker finishes or
    ''' fails, which the timer polls to end the run.
    ''' </summary>
    Private objPresentState As ImageState = ImageState.Nowt
    ''' <summary>
    ''' Path of the last picture chosen; save names are built from it, so it must contain a full
    ''' stop.
    ''' </summary>
    Private strFileName As String = String.Empty

    ''' <summary>
    ''' Source picture as loaded; every run reads from it and Revert shows it again.
    ''' </summary>
    Private imgOriginalImage As Image
    ''' <summary>
    ''' What Copy puts on the clipboard: the original right after a load, then the last finished
    ''' result.
    ''' </summary>
    Private imgNewImage As Image

    ''' <summary>
    ''' X offset of the mouse inside the control that was pressed, so a drag keeps the same grip
    ''' point.
    ''' </summary>
    Private intSplitterCursor As Integer
    
    ''' <summary>
    ''' Counts up over every save and is not reset when another picture loads, so the numbers keep
    ''' rising across files.
    ''' </summary>
    Private intFileVersion As Integer = 0

    Private objQuikImage As QuikImage
    ''' <summary>
    ''' Copied from the controls on the UI thread before the worker starts, so the worker does not
    ''' read controls.
    ''' </summary>
    Private objColourLight, objColourDark As Color
    Private intFaderPoint As Integer

    ''' <summary>
    ''' Finished shares the value 0 with Nowt, so a test against Nowt also matches Finished.
    ''' </summary>
    Private Enum ImageState
        Nowt = 0
        Updating = 1
        Finished = 0
    End Enum

    Private Sub ctlSplitter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ctlSplitter.MouseDown
        intSplitterCursor = e.X
    End Sub

    ''' <summary>
    ''' A positive difference means the cursor has moved left of its grip point, which MoveSplitter
    ''' turns into a move to the left.
    ''' </summary>
    Private Sub ctlSplitter_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ctlSplitter.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveSplitter(intSplitterCursor - e.X)
        End If
    End Sub

    Private Sub EnableSplitter(ByVal pblnEnabled As Boolean)
        ctlSplitter.Enabled = pblnEnabled
        ctlSplitterTextBorder.Enabled = pblnEnabled
        ctlSplitterTextBox.Enabled = pblnEnabled
    End Sub

    ''' <summary>
    ''' The move is applied only if the splitter stays between two pixels left of the gradient and
    ''' the gradient's right edge; otherwise it stays put, but the label is still refreshed.
    ''' ctlLight shrinks by the same distance so the light swatch tracks the splitter.
    ''' </summary>
    Private Sub MoveSplitter(ByVal pintDistance As Integer)
        If ctlSplitter.Left - pintDistance >= ctlGradient.Left - 2 And ctlSplitter.Left + ctlSplitter.Width - pintDistance < ctlGradient.Left + ctlGradient.Width Then
            'Move Left

            ctlSplitter.Left -= pintDistance
            ctlSplitterTextBorder.Left -= pintDistance
            ctlSplitterTextBox.Left -= pintDistance
            ctlLight.Width -= pintDistance

        End If
        ' The splitter centre is measured from the gradient's left edge and then scaled to 0-100:
        ' with a gradient 205 wide and a centre at 100, the label shows 100 / 2 = 50.
        Dim intNum As Integer = ctlSplitter.Left - ctlGradient.Left + (ctlSplitter.Width / 2)

        ctlSplitterTextBox.Text = CInt(intNum / ((ctlGradient.Width - 5) / 100)) 'get value between 0 and 100

    End Sub

    ''' <summary>
    ''' Parses the label text; non-numeric text throws, and cmdDo_Click's handler reports it.
    ''' </summary>
    Private Function GetFaderPoint() As Integer
        Return CType(ctlSplitterTextBox.Text, Integer)
    End Function

    Private Sub LoadImage(ByVal pstrPath As String)
        Try

            If Not String.IsNullOrEmpty(pstrPath) Then
                ' AddNumberToFile inserts the version before the last full stop, and with no full
                ' stop LastIndexOf returns -1 and the insert fails, so such names are refused
                ' here.
                If Not pstrPath.Contains(".") Then
                    Throw New Exception("File name does not contain full stop to denote file type")
                End If
                strFileName = pstrPath

                ' The Bitmap constructor throws on files that are not images, landing in the
                ' message below; strFileName has already changed by then.
                imgOriginalImage = New Bitmap(pstrPath)
                imgNewImage = imgOriginalImage
                ctlImage.BackgroundImage = imgOriginalImage

                SetImageSize()

                SetButtonEnabledState(True)

                ' Nothing has been made yet, so there is nothing to revert or save.
                cmdRevert.Enabled = False
                cmdSave.Enabled = False

                tipTool.SetToolTip(ctlImage, "")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("The file:{0} could not be loaded. Please ensure the file is a valid image file.", pstrPath), "Issue", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadImage(openFile.FileName)
        End If
    End Sub

    ''' <summary>
    ''' The picture is centred only when it is smaller than the box in both dimensions; if either
    ''' side is as big or bigger, it is zoomed to fit.
    ''' </summary>
    Private Sub SetImageSize()
        Dim imgTmp As Image = ctlImage.BackgroundImage
        If imgTmp.Height < ctlImage.Height AndAlso imgTmp.Width < ctlImage.Width Then
            'Display image in actual size
            ctlImage.BackgroundImageLayout = ImageLayout.Center
        Else
            'Display image in zoom mode
            ctlImage.BackgroundImageLayout = ImageLayout.Zoom
        End If
    End Sub

    Private Sub SetButtonEnabledState(ByVal pblnEnabled As Boolean)
        cmdCopy.Enabled = pblnEnabled
        cmdOpen.Enabled = pblnEnabled
        cmdRevert.Enabled = pblnEnabled
        cmdSave.Enabled = pblnEnabled
        cmdDo.Enabled = pblnEnabled
    End Sub

    ''' <summary>
    ''' The text border and box sit on the splitter, so they forward their mouse events and the user
    ''' can drag by the label too.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler ctlSplitterTextBorder.MouseMove, AddressOf ctlSplitter_MouseMove
        AddHandler ctlSplitterTextBox.MouseMove, AddressOf ctlSplitter_MouseMove
        AddHandler ctlSplitterTextBorder.MouseDown, AddressOf ctlSplitter_MouseDown
        AddHandler ctlSplitterTextBox.MouseDown, AddressOf ctlSplitter_MouseDown
        ctlImage.AllowDrop = True
    End Sub

    ''' <summary>
    ''' Layout depends on the box size, so it is chosen again whenever the form resizes.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        SetImageSize()
    End Sub

    Private Sub cmdDo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDo.Click
        Try
            EnableSplitter(False)

            cmdDo.Image = My.Resources.apps_32
            SetButtonEnabledState(False)

            objColourDark = ctlDark.BackColor
            objColourLight = ctlLight.BackColor
            intFaderPoint = GetFaderPoint()

            ' Built from the original rather than the last result, so each run thresholds the
            ' untouched picture.
            objQuikImage = New QuikImage(imgOriginalImage)

            Dim thdWork As New System.Threading.Thread(AddressOf HandleWhiteNoirDo)

            ' Set before the timer starts; otherwise the Nowt left by a previous run would make
            ' the first tick end this run at once.
            objPresentState = ImageState.Updating

            tmrUpdate.Interval = 1000
            tmrUpdate.Start()

            ' Started last, so the colours, threshold and buffer it reads are all in place.
            thdWork.Start()
        Catch ex As Exception
            MessageBox.Show("An error has occured. " & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, row by row. The lock is taken per pixel rather than for the whole
    ''' pass so the timer can get in between pixels to copy a preview.
    ''' </summary>
    Private Sub HandleWhiteNoirDo()
        Dim x, y As Integer
        Try

            For y = 0 To objQuikImage.Height - 1
                For x = 0 To objQuikImage.Width - 1

                    System.Threading.Monitor.Enter(objLock)

                    While blnWait
                        System.Threading.Monitor.Wait(objLock)
                    End While

                    ' Pixels at or above the threshold take the dark colour: with the fader at 50,
                    ' darkness 50 goes dark and 49 goes light.
                    If objQuikImage.GetDarkness(x, y) >= intFaderPoint Then
                        objQuikImage.SetPixel(x, y, objColourDark)
                    Else
                        objQuikImage.SetPixel(x, y, objColourLight)
                    End If

                    System.Threading.Monitor.Exit(objLock)
                Next
            Next
            ' Signals the timer, which finishes the run on its next tick.
            objPresentState = ImageState.Nowt
        Catch ex As Exception
            ' The lock is let go and the run ended, so the timer neither blocks nor waits forever.
            If System.Threading.Monitor.IsEntered(objLock) Then System.Threading.Monitor.Exit(objLock)
            objPresentState = ImageState.Nowt
            Me.BeginInvoke(New Action(Sub() MessageBox.Show("An error has occured. " & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)))
        End Try

    End Sub

    Private Sub cmdRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRevert.Click
        ' imgNewImage is left alone, so Copy still gives the last result after a revert.
        ctlImage.BackgroundImage = imgOriginalImage
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        My.Computer.Clipboard.SetImage(imgNewImage)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim strFileNameNew As String


            ' Tries _1, _2 and so on after the current count until a name is free: for cat.png
            ' with the count at 0 and cat_1.png existing, it ends on cat_2.png.
            Do
                intFileVersion += 1
                strFileNameNew = AddNumberToFile(intFileVersion, strFileName)
            Loop Until Not IO.File.Exists(strFileNameNew)

            ' Saves whatever is displayed, which is the result, since Save is off after a Revert
            ' and during a run.
            ctlImage.BackgroundImage.Save(strFileNameNew)
            MessageBox.Show(String.Format("File has been saved {0}.", strFileNameNew), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(String.Format("An error occured :{0}. The file may not have been saved.", ex.Message), "Issue", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Function AddNumberToFile(ByVal pintNumber As Integer, ByVal pstrFileName As String) As String
        Dim intIndex As Integer

        ' With number 3 and C:\pics\cat.png, this gives C:\pics\cat_3.png.
        intIndex = pstrFileName.LastIndexOf(".")
        Return pstrFileName.Insert(intIndex, "_" & pintNumber.ToString)

    End Function

    Private Sub ctlImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ctlImage.DragEnter
        ' A drop loads a picture as Open does, so it is taken only while Open is on.
        If e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso cmdOpen.Enabled Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ctlImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ctlImage.DragDrop
        ' FileDrop data is an array of paths; only the first is loaded and the rest are ignored.
        LoadImage(e.Data.GetData(DataFormats.FileDrop)(0))
    End Sub

    ''' <summary>
    ''' The swatch and its label are kept the same colour; the swatch's BackColor is what a run
    ''' reads.
    ''' </summary>
    Private Sub ctlDark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlDark.Click
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlDark.BackColor = colourPicker.Color
            lblDarkColour.BackColor = colourPicker.Color
        End If
    End Sub

    Private Sub ctlLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLight.Click
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlLight.BackColor = colourPicker.Color
            lblLightColour.BackColor = colourPicker.Color
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread each second. While the timer holds the lock, the worker is held
    ''' between pixels, so the copy is consistent.
    ''' </summary>
    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        System.Threading.Monitor.Enter(objLock)
        blnWait = True
        ' Each preview copy is disposed once it is replaced; the original and the last result stay.
        Dim imgShown As Image = ctlImage.BackgroundImage
        ' A copy is shown rather than the buffer itself because the worker keeps writing to the
        ' buffer once the lock is released.
        ctlImage.BackgroundImage = New Bitmap(objQuikImage.Image)
        If imgShown IsNot imgOriginalImage AndAlso imgShown IsNot imgNewImage Then imgShown.Dispose()
        blnWait = False
        System.Threading.Monitor.PulseAll(objLock)
        System.Threading.Monitor.Exit(objLock)

        ' Checked after the copy, so the last tick still shows a preview before the final image
        ' replaces it.
        If objPresentState = ImageState.Nowt Then
            imgShown = ctlImage.BackgroundImage
            ' The worker has finished, so the buffer's own image is shown; the preview copy it
            ' replaces is never the original or the result, so it can be disposed.
            ctlImage.BackgroundImage = objQuikImage.Image
            imgShown.Dispose()
            imgNewImage = objQuikImage.Image
            cmdRevert.Enabled = True
            cmdSave.Enabled = True

            cmdDo.Image = My.Resources.wiz_32
            SetButtonEnabledState(True)
            EnableSplitter(True)

            ' Polling stops here until the next run starts the timer again.
            tmrUpdate.Stop()
        End If
    End Sub

    Private Sub ctlLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLogo.Click
        about.ShowDialog()
    End Sub

    Private Sub lblLightColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLightColour.Click
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlLight.BackColor = colourPicker.Color
            lblLightColour.BackColor = colourPicker.Color
        End If
    End Sub

    Private Sub lblDarkColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDarkColour.Click
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlDark.BackColor = colourPicker.Color
            lblDarkColour.BackColor = colourPicker.Color
        End If
    End Sub

    ''' <summary>
    ''' Same as ctlLight_Click, so the swatch, label and button all open the same picker.
    ''' </summary>
    Private Sub cmdLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLight.Click
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlLight.BackColor = colourPicker.Color
            lblLightColour.BackColor = colourPicker.Color
        End If
    End Sub
End Class
