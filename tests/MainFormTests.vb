Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports Asus_Transformer_Prime_Wallpaper_Maker
Imports AppSettings = Asus_Transformer_Prime_Wallpaper_Maker.My.MySettings

''' <summary>
''' Drives MainForm through its own controls and dialogs under Mono and Xvfb.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Photo is made once for the whole class, in a random temporary folder of its own, so the file
    ''' dialogs never show it while making thumbnails; tests reach it only by typing its full path.
    ''' </summary>
    Private Shared ReadOnly Photo As String = MakePhoto()
    ''' <summary>
    ''' Each test instance gets a fresh random folder under the temp path, and Dispose deletes it
    ''' together with every wallpaper saved into it.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Form As New MainForm()

    Public Sub New()
        ' The dialogs start in this test's empty folder: Mono's file dialog deadlocks when it is answered
        ' while it still makes thumbnails of the photos in the folder it shows.
        AppSettings.Default.OpenFileDial = Folder
        AppSettings.Default.SaveFileDial = Folder
    End Sub

    ''' <summary>A 2000 x 1500 JPEG whose colour changes both across and down, in a folder of its own.</summary>
    Private Shared Function MakePhoto() As String
        Dim name As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName, "photo.jpg")
        ' The gradient runs along the diagonal from (0, 0) to (400, 300), so pixels next to each
        ' other differ both across and down, and a wallpaper taken at the wrong offset would not
        ' match the shown image.
        Using bmp As New Bitmap(2000, 1500), g As Graphics = Graphics.FromImage(bmp),
              brush As New LinearGradientBrush(New Point(0, 0), New Point(400, 300), Color.Red, Color.Green)
            g.FillRectangle(brush, 0, 0, 2000, 1500)
            ' Because the photo is a lossy JPEG, the save tests compare the wallpaper against the
            ' form's shown image rather than against this file.
            bmp.Save(name, Imaging.ImageFormat.Jpeg)
        End Using
        Return name
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so every test starts
    ''' with its own form and folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Runs the action while a timer answers each modal form that opens: a Mono file dialog gets the next
    ''' file name (Nothing cancels it), a message box is closed. Returns what the last message box said.
    ''' </summary>
    Private Shared Function Answering(action As Action, ParamArray fileNames As String()) As String
        ' said stays Nothing when no message box opens during the action.
        Dim said As String = Nothing
        ' Each file dialog takes the next entry in order; the cancelling test passes {Nothing} as
        ' the array itself, so that the queue holds a single Nothing entry.
        Dim answers As New Queue(Of String)(fileNames)
        ' A Windows Forms timer ticks on the UI thread, so it still runs inside the modal loop
        ' while action is blocked in ShowDialog or a message box.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' If no modal form is visible yet, or the last one has already closed, the tick
                ' does nothing and the next tick looks again 100 ms later.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                ' An editable file-name combo box marks a file dialog; any other modal form is
                ' handled as a message box.
                Dim box As ComboBox = FindFileNameBox(dialog)
                If box Is Nothing Then
                    ' Mono's message box form keeps its text in the private field msgbox_text,
                    ' which is read by reflection before the box is closed.
                    said = CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                    dialog.Close()
                ElseIf answers.Peek() Is Nothing Then
                    answers.Dequeue()
                    dialog.CancelButton.PerformClick()
                Else
                    ' Putting the full path in the name box and pressing the accept button makes
                    ' the dialog return that file as if it had been typed.
                    box.Text = answers.Dequeue()
                    dialog.AcceptButton.PerformClick()
                End If
            End Sub
        timer.Start()
        action()
        ' Disposing the timer stops it, so it cannot answer dialogs opened by later code in the
        ' test.
        timer.Dispose()
        Return said
    End Function

    ''' <summary>
    ''' A depth-first search in control order returns the first ComboBox whose style is DropDown,
    ''' which means it can be edited; a message box has no such box, so the result is Nothing.
    ''' </summary>
    Private Shared Function FindFileNameBox(parent As Control) As ComboBox
        For Each c As Control In parent.Controls
            Dim box = TryCast(c, ComboBox)
            If box IsNot Nothing AndAlso box.DropDownStyle = ComboBoxStyle.DropDown Then Return box
            box = FindFileNameBox(c)
            If box IsNot Nothing Then Return box
        Next
        Return Nothing
    End Function

    Private Sub OpenPhoto()
        Form.Show()
        Answering(AddressOf Form.btnOpenFile.PerformClick, Photo)
        ' Messages are pumped until the form sets ImgLoadComplete to -1, with a 20-second limit,
        ' so a load that never finishes fails at the asserts instead of hanging.
        Dim giveUp As Date = Now.AddSeconds(20)
        While Form.ImgLoadComplete <> -1 AndAlso Now < giveUp
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' The form is taken as an argument so the startup test can read the Marker field of the
    ''' instance that MyApplication created.
    ''' </summary>
    Private Shared Function Marker(shown As MainForm) As Bitmap
        Return CType(GetType(MainForm).GetField("Marker", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(shown), Bitmap)
    End Function

    Private Function MarkerLocation() As Rectangle
        Return CType(GetType(MainForm).GetField("MarkerLocation", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), Rectangle)
    End Function

    ''' <summary>Calls a control's own protected OnMouse... method, as its window would.</summary>
    Private Shared Sub Mouse(control As Control, method As String, x As Integer, y As Integer, Optional delta As Integer = 0)
        ' Invoking the protected handler raises the control's mouse events without any window
        ' message; the arguments always describe a single left-button click.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, x, y, delta)})
    End Sub

    <Fact>
    Public Sub StartsThroughMyApplicationWithRememberedFoldersAndBlueMarker()
        ' The two folders are given different values so each form property can be seen to come
        ' from its own setting.
        AppSettings.Default.OpenFileDial = Folder
        AppSettings.Default.SaveFileDial = Path.GetTempPath()
        Dim shown As MainForm = Nothing, toolbarShown As Boolean, corner As Color
        ' Main runs the message loop and returns only after the form closes, so this one-shot tick
        ' inspects the form and then closes it from inside that loop.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                shown = Application.OpenForms.OfType(Of MainForm).First()
                toolbarShown = shown.ToolStrip1.Visible
                corner = Marker(shown).GetPixel(1, 1)
                shown.Close()
            End Sub
        timer.Start()
        Global.Asus_Transformer_Prime_Wallpaper_Maker.My.MyApplication.Main(New String() {})
        timer.Dispose()

        Assert.True(toolbarShown)
        Assert.Equal(Folder, shown.OpenFolder)
        Assert.Equal(Path.GetTempPath(), shown.SaveFolder)
        Assert.Equal(Color.Blue.ToArgb(), corner.ToArgb())
    End Sub

    <Fact>
    Public Sub OpenPhotoShowsItFullSizeAndEnablesTheButtons()
        OpenPhoto()

        Assert.Equal(New Size(2000, 1500), Form.pbMain.Image.Size)
        Assert.Equal(Imaging.PixelFormat.Format32bppArgb, Form.pbMain.Image.PixelFormat)
        Assert.True(Form.btnLeft.Enabled And Form.btnDown.Enabled And Form.btnUp.Enabled And Form.btnRight.Enabled)
        Assert.True(Form.btnZoomIn.Enabled And Form.btnZoomOut.Enabled)
        Assert.Equal(1D, Form.Zoomer.Value)
        Assert.Equal(Path.GetDirectoryName(Photo), Form.OpenFolder)
    End Sub

    <Fact>
    Public Sub CancellingTheOpenDialogSaysNoFileSelected()
        Form.Show()
        Dim said As String = Answering(AddressOf Form.btnOpenFile.PerformClick, {Nothing})

        Assert.Equal("No file selected!", said)
        Assert.Null(Form.pbMain.Image)
        Assert.False(Form.btnLeft.Enabled)
    End Sub

    <Fact>
    Public Sub MarkerColorRedrawsTheFrameInPlace()
        OpenPhoto()
        ' One step right puts the marker at x = 1, so the checks also prove that changing the
        ' colour keeps that location and the 1280 x 800 size.
        Form.btnRight.PerformClick()
        For Each choice In {(Form.btnRed, Color.Red), (Form.btnWhite, Color.White), (Form.btnBlack, Color.Black), (Form.btnBlue, Color.Blue)}
            choice.Item1.PerformClick()

            Assert.Equal(choice.Item2.ToArgb(), Marker(Form).GetPixel(1, 1).ToArgb())
            ' The centre of the frame stays fully transparent because only the frame is painted.
            Assert.Equal(0, Marker(Form).GetPixel(640, 400).A)
            Assert.Equal(New Rectangle(1, 0, 1280, 800), MarkerLocation())
        Next
    End Sub

    <Fact>
    Public Sub DraggingTheFrameMovesItAndShowsAHandOverIt()
        OpenPhoto()
        ' With the marker at (0, 0), the point (640, 400) is inside the frame and gets the default
        ' cursor, while (2, 300) lies on its left edge and gets the hand.
        Mouse(Form.pbMain, "OnMouseMove", 640, 400)
        Assert.Equal(Cursors.Default, Form.pbMain.Cursor)
        Mouse(Form.pbMain, "OnMouseMove", 2, 300)
        Assert.Equal(Cursors.Hand, Form.pbMain.Cursor)

        ' Dragging from (2, 300) to (52, 330) moves the marker by (50, 30); the move after mouse
        ' up must not shift it any further.
        Mouse(Form.pbMain, "OnMouseDown", 2, 300)
        Mouse(Form.pbMain, "OnMouseMove", 52, 330)
        Mouse(Form.pbMain, "OnMouseUp", 52, 330)
        Mouse(Form.pbMain, "OnMouseMove", 90, 90)

        Assert.Equal(New Point(50, 30), MarkerLocation().Location)
    End Sub

    <Fact>
    Public Sub ArrowButtonsMoveTheMarkerOnePixel()
        OpenPhoto()
        ' Two steps right and one down give (2, 1), and then one step left and one up give (1, 0).
        Form.btnRight.PerformClick()
        Form.btnRight.PerformClick()
        Form.btnDown.PerformClick()
        Assert.Equal(New Point(2, 1), MarkerLocation().Location)

        Form.btnLeft.PerformClick()
        Form.btnUp.PerformClick()
        Assert.Equal(New Point(1, 0), MarkerLocation().Location)
    End Sub

    <Fact>
    Public Sub ZoomStepsOneHundredthOfTheOriginalInAnyCulture()
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("en-US")
        ' With originalImage set but no photo opened, zooming in leaves pbMain without an image.
        Form.originalImage = Image.FromFile(Photo)
        Form.btnZoomIn.Enabled = True
        Form.btnZoomIn.PerformClick()
        Assert.Null(Form.pbMain.Image)

        OpenPhoto()
        Dim before As Image = Form.pbMain.Image
        Form.btnZoomOut.PerformClick()
        ' One step out from 1 gives 0.99: 2000 becomes 1980 and 1500 becomes 1485. Two steps in
        ' give 1.01 of the original, so 2020 x 1515, whereas scaling the current image twice would
        ' give about 2019.8 wide.
        Assert.Equal(New Size(1980, 1485), Form.pbMain.Image.Size)
        ' The image shown before the zoom has been disposed, so GDI+ throws when its Width is
        ' read.
        Assert.Throws(Of ArgumentException)(Function() before.Width)
        Form.btnZoomIn.PerformClick()
        Form.btnZoomIn.PerformClick()
        Assert.Equal(New Size(2020, 1515), Form.pbMain.Image.Size)
    End Sub

    <Fact>
    Public Sub SaveWallpaperWritesThePartUnderTheMarker()
        Form.Show()
        ' With no photo loaded, saving shows only a message box, and no file name is queued for
        ' it.
        Assert.StartsWith("Wallpaper not saved", Answering(AddressOf Form.btnSavePhoto.PerformClick))

        OpenPhoto()
        Form.btnRight.PerformClick()
        Form.btnRight.PerformClick()
        Form.btnDown.PerformClick()
        Dim saved As String = Path.Combine(Folder, "wall.PNG")
        Answering(AddressOf Form.btnSavePhoto.PerformClick, saved)

        Using wall As New Bitmap(saved), shown As New Bitmap(Form.pbMain.Image)
            Assert.Equal(New Size(1280, 800), wall.Size)
            For Each p In {New Point(0, 0), New Point(700, 50), New Point(1279, 799)}
                ' With the marker at (2, 1), wallpaper pixel (x, y) must equal shown pixel (x + 2,
                ' y + 1); the checks cover both corners and a point in the middle.
                Assert.Equal(shown.GetPixel(p.X + 2, p.Y + 1), wall.GetPixel(p.X, p.Y))
            Next
        End Using
        Assert.Equal(Folder, AppSettings.Default.SaveFileDial)
    End Sub

    <Fact>
    Public Sub SaveWallpaperWritesAJpegForAnUpperCaseJpgEnding()
        OpenPhoto()
        Dim saved As String = Path.Combine(Folder, "wall.JPG")
        Answering(AddressOf Form.btnSavePhoto.PerformClick, saved)

        Using wall As Image = Image.FromFile(saved)
            ' Comparing the RawFormat GUID checks how the file was actually encoded, not its
            ' upper-case extension.
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, wall.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub MouseWheelOverThePhotoOrItsPanelSaysWhichWay()
        Form.Show()
        ' A delta of 120 is one wheel notch up and -120 one notch down, sent once to the picture
        ' box and once to its panel.
        Assert.Equal("Scrolled up!", Answering(Sub() Mouse(Form.pbMain, "OnMouseWheel", 5, 5, 120)))
        Assert.Equal("Scrolled down!", Answering(Sub() Mouse(Form.panelImage, "OnMouseWheel", 5, 5, -120)))
    End Sub

    <Fact>
    Public Sub FoldersAreWrittenOnClosingAndReadAtTheNextStart()
        OpenPhoto()
        Form.Close()
        ' Reload throws away the settings held in memory and reads them again, so the assert
        ' proves that closing the form stored the photo's folder.
        AppSettings.Default.Reload()

        Assert.Equal(Path.GetDirectoryName(Photo), AppSettings.Default.OpenFileDial)
        Using nextRun As New MainForm()
            nextRun.Show()
            Assert.Equal(Path.GetDirectoryName(Photo), nextRun.OpenFolder)
        End Using
    End Sub
End Class
