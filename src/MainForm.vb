' Shows a loaded picture in pbMain with a fixed 1280×800 framed marker over it. The marker can be
' dragged by its frame or nudged one pixel at a time with the arrow buttons, and its colour can be
' changed. The area under the marker is copied into a bitmap and written as JPEG, BMP, GIF or PNG,
' chosen by the file name's extension. The zoom buttons rescale originalImage by Zoomer's value
' and replace pbMain.Image, so a later save copies from the zoomed picture. Zooming works only
' after pbMain's LoadCompleted handler sets ImgLoadComplete to -1. The open and save folders are
' read from My.Settings on Load and saved when the form closes.
Imports System.IO
Public Class MainForm
    Private Marker As Bitmap
    Private MarkerLocation As Rectangle
    Private Dragging As Boolean = False
    Private OffsetX As Integer
    Private OffsetY As Integer
    Private SaveImage As Image
    Private FileNameSave As String
    Public OpenFolder As String = My.Computer.FileSystem.SpecialDirectories.MyPictures
    Public SaveFolder As String = My.Computer.FileSystem.SpecialDirectories.Desktop
    Public originalImage As Image
    Public currentImage As Image
    Public screenImageWidth As Integer = 0
    Public screenImageHeight As Integer = 0
    Public ImgLoadComplete As Integer = 0
    ''' <summary>
    ''' Holds the zoom factor in 0.01 steps, starting at 1.00; every zoom scales originalImage by
    ''' this value.
    ''' </summary>
    Public Zoomer As NumericUpDown = New NumericUpDown With {
      .DecimalPlaces = 2,
      .Increment = 0.01D,
      .Value = 1D
    }

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf MainForm_Load
        AddHandler pbMain.LoadCompleted, AddressOf pbMain_LoadCompleted
        AddHandler btnBlue.Click, AddressOf btnBlue_Click
        AddHandler btnRed.Click, AddressOf btnRed_Click
        AddHandler btnWhite.Click, AddressOf btnWhite_Click
        AddHandler btnBlack.Click, AddressOf btnBlack_Click
        AddHandler btnLeft.Click, AddressOf btnLeft_Click
        AddHandler btnDown.Click, AddressOf btnDown_Click
        AddHandler btnUp.Click, AddressOf btnUp_Click
        AddHandler btnRight.Click, AddressOf btnRight_Click
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs)
        ' The folders remembered from the last run, where there are any.
        If My.Settings.OpenFileDial <> "" Then OpenFolder = My.Settings.OpenFileDial
        If My.Settings.SaveFileDial <> "" Then SaveFolder = My.Settings.SaveFileDial
        SetMarker(Color.Blue)
    End Sub

    ''' <summary>
    ''' Runs when pbMain finishes loading the file set through ImageLocation, and only then allows
    ''' zooming.
    ''' </summary>
    Private Sub pbMain_LoadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ImgLoadComplete = -1
        btnZoomIn.Enabled = True
        btnZoomOut.Enabled = True
        ' Mono's double-buffered PictureBox paints no 24 bpp image (every JPEG), so a 32 bpp copy is shown.
        Dim loaded As Image = pbMain.Image
        pbMain.Image = New Bitmap(loaded)
        loaded.Dispose()
    End Sub

#Region "Marker"

    ''' <summary>
    ''' The marker is the wallpaper's size, transparent inside a frame of the given colour. It keeps its place.
    ''' </summary>
    Private Sub SetMarker(frameColor As Color)
        ' A new bitmap is made on each colour change; only the size of MarkerLocation is set, so X
        ' and Y stay where the user left them.
        Marker = New Bitmap(1280, 800)
        Dim g As Graphics = Graphics.FromImage(Marker)
        ' The 6-pixel pen is centred on a rectangle inset by 3, so the frame covers about the
        ' outer 6 pixels of each edge and the rest stays transparent.
        g.DrawRectangle(New Pen(frameColor, 6), 3, 3, Marker.Width - 6, Marker.Height - 6)
        MarkerLocation.Size = Marker.Size
        pbMain.Invalidate()
    End Sub

    Private Sub btnBlue_Click(sender As Object, e As EventArgs)
        SetMarker(Color.Blue)
    End Sub

    Private Sub btnRed_Click(sender As Object, e As EventArgs)
        SetMarker(Color.Red)
    End Sub

    Private Sub btnWhite_Click(sender As Object, e As EventArgs)
        SetMarker(Color.White)
    End Sub

    Private Sub btnBlack_Click(sender As Object, e As EventArgs)
        SetMarker(Color.Black)
    End Sub

    Private Sub btnLeft_Click(sender As Object, e As EventArgs)
        ' Each nudge moves the marker one pixel in pbMain's coordinates and repaints it.
        MarkerLocation.X -= 1
        pbMain.Invalidate()
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs)
        MarkerLocation.Y += 1
        pbMain.Invalidate()
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs)
        MarkerLocation.Y -= 1
        pbMain.Invalidate()
    End Sub

    Private Sub btnRight_Click(sender As Object, e As EventArgs)
        MarkerLocation.X += 1
        pbMain.Invalidate()
    End Sub
#End Region

    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the folders written to My.Settings when a file was opened or saved.
        My.Settings.Save()
    End Sub

#Region "PicturePoint"
  
    Private Sub pbMain_Paint(ByVal sender As Object,
 ByVal e As PaintEventArgs) Handles pbMain.Paint
        ' Draws the marker at MarkerLocation, which lies in the same coordinates used by the crop
        ' in btnSavePhoto_Click.
        e.Graphics.DrawImage(Marker, MarkerLocation)
    End Sub

    Private Sub pbMain_MouseDown(ByVal sender As Object,
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles pbMain.MouseDown

        ' Because of the alpha test in PointIsOverMarker, a drag starts only on the frame. For
        ' example, with the marker at (100,50), a click at (103,52) stores the offset (-3,-2).
        If PointIsOverMarker(e.X, e.Y) Then
            Dragging = True
            OffsetX = MarkerLocation.X - e.X
            OffsetY = MarkerLocation.Y - e.Y
        End If
    End Sub

    Private Sub pbMain_MouseMove(ByVal sender As Object,
  ByVal e As System.Windows.Forms.MouseEventArgs) _
  Handles pbMain.MouseMove
        If Dragging Then
            ' Continuing that example, a move to (203,152) puts the marker at (200,150), so the
            ' grabbed point stays under the pointer.
            MarkerLocation.X = e.X + OffsetX
            MarkerLocation.Y = e.Y + OffsetY
            pbMain.Invalidate()
        Else
            ' Shows a hand cursor only over the opaque frame, and sets Cursor only when it
            ' changes.
            Dim c As Cursor = Cursors.Default
            If PointIsOverMarker(e.X, e.Y) Then
                c = Cursors.Hand
            End If
            If pbMain.Cursor <> c Then
                pbMain.Cursor = c
            End If
        End If
    End Sub

    Private Sub pbMain_MouseUp(ByVal sender As Object,
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles pbMain.MouseUp
        Dragging = False
    End Sub

    Private Function PointIsOverMarker(ByVal x As Integer,
            ByVal y As Integer) As Boolean
        ' Return False if the point is outside the marker's bounds.
        If (x < MarkerLocation.Left) OrElse
            (y < MarkerLocation.Top) OrElse
            (x >= MarkerLocation.Right) OrElse
            (y >= MarkerLocation.Bottom) Then Return False

        ' Convert the coordinates into bitmap coordinates.
        Dim bm_x As Integer = x - MarkerLocation.X
        Dim bm_y As Integer = y - MarkerLocation.Y

        ' Return True if this part of the bitmap is opaque.
        Return (Marker.GetPixel(bm_x, bm_y).A > 0)
    End Function
#End Region
#Region "PicturesZoom"

    Private Sub btnZoomOut_Click(sender As Object, e As EventArgs) Handles btnZoomOut.Click
        ' Zoom is possible only after a load has completed.
        If ImgLoadComplete = -1 And Zoomer.Value > 0 Then
            Try
                btnZoomOut.Enabled = False
                btnZoomIn.Enabled = False
                ' The factor goes down by one step. For example, 1.00 becomes 0.99, so a 2000×1000
                ' picture becomes 1980×990.
                Zoomer.Value -= Zoomer.Increment
                ' Each zoom starts again from the loaded picture, not from the last thumbnail, so
                ' the scaling never compounds.
                currentImage = originalImage
                ' Under a culture that writes 0.99 as "0,99", Val would stop at the comma; the
                ' Replace keeps the fraction.
                Dim num As Double = Val(Zoomer.Value.ToString.Replace(",", "."))
                Dim img As New Bitmap(currentImage)
                Dim thumb As New Bitmap(CInt(img.Width * num),
                                        CInt(img.Height * num))
                Dim g As Graphics = Graphics.FromImage(thumb)
                ' Stretches the source one pixel past the thumbnail on the right and bottom so
                ' that the last column and row are covered.
                g.DrawImage(img, 0, 0, thumb.Width + 1, thumb.Height + 1)
                g.Dispose()
                img.Dispose()

                screenImageWidth = thumb.Width
                screenImageHeight = thumb.Height
                Dim shown As Image = pbMain.Image
                pbMain.Image = thumb
                ' The replaced image is disposed only after pbMain holds the new one.
                shown.Dispose()
                btnZoomOut.Enabled = True
                btnZoomIn.Enabled = True
            Catch ex As Exception
                ' On any failure the buttons are enabled again so the user is not locked out.
                btnZoomOut.Enabled = True
                btnZoomIn.Enabled = True
                MsgBox("Can't zoom out: " & ex.Message)
            End Try

        End If
    End Sub

    Private Sub btnZoomIn_Click(sender As Object, e As EventArgs) Handles btnZoomIn.Click
        If ImgLoadComplete = -1 And Zoomer.Value > 0 Then
            Try
                btnZoomOut.Enabled = False
                btnZoomIn.Enabled = False
                ' Zooming in mirrors zooming out. For example, 1.00 becomes 1.01, so 2000×1000
                ' becomes 2020×1010. A failure here re-enables the buttons without a message.
                Zoomer.Value += Zoomer.Increment
                currentImage = originalImage
                Dim num As Double = Val(Zoomer.Value.ToString.Replace(",", "."))
                Dim img As New Bitmap(currentImage)
                Dim thumb As New Bitmap(CInt(img.Width * num),
                                        CInt(img.Height * num))
                Dim g As Graphics = Graphics.FromImage(thumb)
                g.DrawImage(img, 0, 0, thumb.Width + 1, thumb.Height + 1)
                g.Dispose()
                img.Dispose()

                screenImageWidth = thumb.Width
                screenImageHeight = thumb.Height
                Dim shown As Image = pbMain.Image
                pbMain.Image = thumb
                shown.Dispose()
                btnZoomOut.Enabled = True
                btnZoomIn.Enabled = True
            Catch ex As Exception
                btnZoomOut.Enabled = True
                btnZoomIn.Enabled = True
            End Try

        End If
    End Sub
#End Region

    Private Sub btnOpenFile_Click(sender As Object, e As EventArgs) Handles btnOpenFile.Click
        OpenPicture.Title = "Asus Transformer Prime Wallpaper Maker...by PixelSmith™"
        OpenPicture.InitialDirectory = OpenFolder
        OpenPicture.ShowDialog()
        If OpenPicture.FileName.Length > 0 Then
            If My.Computer.FileSystem.FileExists(OpenPicture.FileName) Then
                Dim previous As Image = originalImage
                ' Keeps its own copy of the file for zooming, separate from the copy pbMain loads
                ' through ImageLocation. The previous copy is disposed only after the new one has
                ' loaded.
                originalImage = Image.FromFile(OpenPicture.FileName)
                If previous IsNot Nothing Then previous.Dispose()
                pbMain.ImageLocation = OpenPicture.FileName
                OpenFolder = Path.GetDirectoryName(OpenPicture.FileName)
                My.Settings.OpenFileDial = OpenFolder
                SaveImage = Nothing
                btnLeft.Enabled = True
                btnDown.Enabled = True
                btnUp.Enabled = True
                btnRight.Enabled = True
                ' Resets the zoom to 1.00 so the next step counts from the picture's real size.
                Zoomer.Value = 1D
            Else
                MsgBox("File doesn't exist!")
            End If
        Else
            MsgBox("No file selected!")
        End If
    End Sub

#Region "MouseWheel"

    Private Sub panelImage_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelImage.MouseWheel
        ' Reports only the wheel direction; a positive Delta means a turn away from the user.
        If e.Delta > 0 Then
            MsgBox("Scrolled up!")
        Else
            MsgBox("Scrolled down!")
        End If
    End Sub
    Private Sub pbMain_MouseWheel(sender As Object, e As MouseEventArgs) Handles pbMain.MouseWheel
        If e.Delta > 0 Then
            MsgBox("Scrolled up!")
        Else
            MsgBox("Scrolled down!")
        End If
    End Sub
#End Region

    Private Sub btnSavePhoto_Click(sender As Object, e As EventArgs) Handles btnSavePhoto.Click
        Try
            ' The marker's rectangle in pbMain coordinates is also the region that gets cropped
            ' from the shown image.
            Dim rect As New Rectangle(MarkerLocation.X, MarkerLocation.Y, Marker.Width, Marker.Height)
            Dim image1 As Bitmap = New Bitmap(pbMain.Image, pbMain.Image.Width, pbMain.Image.Height)
            Dim bm As Bitmap = New Bitmap(Marker.Width, Marker.Height)
            Dim g As Graphics = Graphics.FromImage(bm)
            ' Copies that region of the picture, at its current zoom, into a 1280×800 bitmap at
            ' (0,0). Parts of the marker that lie outside the picture stay unpainted.
            g.DrawImage(image1,
            0, 0, rect, GraphicsUnit.Pixel)
            g.Dispose()
            image1.Dispose()
            SaveImage = bm

            SavePicsDialog.Title = "Save Wallpaper - Asus Transformer Prime Wallpaper Maker...by PixelSmith™"
            SavePicsDialog.InitialDirectory = SaveFolder

            SavePicsDialog.ShowDialog()

            ' After ShowDialog, a cancelled dialog leaves FileName empty because SaveFile cleared
            ' it after the last save, so nothing is written.
            If SavePicsDialog.FileName.Length > 0 Then
                FileNameSave = SavePicsDialog.FileName + SavePicsDialog.DefaultExt
                SaveFolder = Path.GetDirectoryName(FileNameSave)
                My.Settings.SaveFileDial = SaveFolder
                SaveFile()
            End If
        Catch ex As Exception
            MsgBox("Wallpaper not saved: " & ex.Message)
        End Try
    End Sub
    Public Sub SaveFile()
        ' The extension test ignores case. A name that matches none of the four extensions writes
        ' nothing.
        If FileNameSave.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
            ' JPEG is written through SavePics at the highest quality, 100.
            SavePics(FileNameSave, SaveImage, 100)
            ' Clears the name so that the length check in btnSavePhoto_Click sees an empty string
            ' after a later cancel.
            SavePicsDialog.FileName = ""
        ElseIf FileNameSave.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then

            SaveImage.Save(FileNameSave, Imaging.ImageFormat.Bmp)
            SavePicsDialog.FileName = ""

        ElseIf FileNameSave.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then

            SaveImage.Save(FileNameSave, Imaging.ImageFormat.Gif)
            SavePicsDialog.FileName = ""

        ElseIf FileNameSave.EndsWith(".png", StringComparison.OrdinalIgnoreCase) Then

            SaveImage.Save(FileNameSave, Imaging.ImageFormat.Png)
            SavePicsDialog.FileName = ""

        End If
    End Sub
    Public Sub SavePics(ByVal path As String, ByVal img As Image, ByVal quality As Long)
        ' Rejects quality outside 0–100 before any encoder is looked up.
        If quality < 0 OrElse quality > 100 Then
            Throw New ArgumentOutOfRangeException("quality must be between 0 and 100.")
        End If

        Dim qualityParam As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, quality)
        'jpeg image codec 
        Dim jpegCodec As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")

        Dim encoderParams As New System.Drawing.Imaging.EncoderParameters(1)
        encoderParams.Param(0) = qualityParam
        ' Saves with the JPEG encoder and a single quality parameter.
        img.Save(path, jpegCodec, encoderParams)
    End Sub
    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = _
            System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        ' Searches the installed encoders in order and returns the first one whose MIME type
        ' matches exactly; if none matches, it returns Nothing.
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function
End Class
