<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.panelImage = New System.Windows.Forms.Panel()
        Me.pbMain = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnOpenFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSavePhoto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkerMode = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWhite = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBlack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenPicture = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SavePicsDialog = New System.Windows.Forms.SaveFileDialog()
        Me.panelImage.SuspendLayout()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelImage
        '
        Me.panelImage.AutoScroll = True
        Me.panelImage.Controls.Add(Me.pbMain)
        Me.panelImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelImage.Location = New System.Drawing.Point(0, 54)
        Me.panelImage.Name = "panelImage"
        Me.panelImage.Size = New System.Drawing.Size(1284, 728)
        Me.panelImage.TabIndex = 0
        '
        'pbMain
        '
        Me.pbMain.InitialImage = Nothing
        Me.pbMain.Location = New System.Drawing.Point(0, 0)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(1, 1)
        Me.pbMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMain.TabIndex = 1
        Me.pbMain.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.btnOpenFile, Me.ToolStripSeparator2, Me.btnSavePhoto, Me.ToolStripSeparator4, Me.btnZoomIn, Me.ToolStripSeparator6, Me.btnZoomOut, Me.ToolStripSeparator3, Me.ToolStripSeparator5, Me.MarkerMode, Me.ToolStripSeparator7, Me.btnLeft, Me.ToolStripSeparator9, Me.btnDown, Me.ToolStripSeparator10, Me.btnUp, Me.ToolStripSeparator8, Me.btnRight, Me.ToolStripSeparator11})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1284, 54)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.openPhotoFile
        Me.btnOpenFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(75, 51)
        Me.btnOpenFile.Text = "Open Photo"
        Me.btnOpenFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btnSavePhoto
        '
        Me.btnSavePhoto.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSavePhoto.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.SavePhoto
        Me.btnSavePhoto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSavePhoto.Name = "btnSavePhoto"
        Me.btnSavePhoto.Size = New System.Drawing.Size(93, 51)
        Me.btnSavePhoto.Text = "Save Wallpaper"
        Me.btnSavePhoto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnZoomIn.Enabled = False
        Me.btnZoomIn.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.ZoomIn
        Me.btnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(56, 51)
        Me.btnZoomIn.Text = "Zoom In"
        Me.btnZoomIn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 54)
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnZoomOut.Enabled = False
        Me.btnZoomOut.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.ZoomOut
        Me.btnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(66, 51)
        Me.btnZoomOut.Text = "Zoom Out"
        Me.btnZoomOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 54)
        '
        'MarkerMode
        '
        Me.MarkerMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBlue, Me.btnRed, Me.btnWhite, Me.btnBlack})
        Me.MarkerMode.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MarkerMode.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.colorPiker
        Me.MarkerMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MarkerMode.Name = "MarkerMode"
        Me.MarkerMode.Size = New System.Drawing.Size(120, 51)
        Me.MarkerMode.Text = "Marker Color"
        '
        'btnBlue
        '
        Me.btnBlue.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.BlueColor
        Me.btnBlue.Name = "btnBlue"
        Me.btnBlue.Size = New System.Drawing.Size(106, 22)
        Me.btnBlue.Text = "Blue"
        '
        'btnRed
        '
        Me.btnRed.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.RedColor
        Me.btnRed.Name = "btnRed"
        Me.btnRed.Size = New System.Drawing.Size(106, 22)
        Me.btnRed.Text = "Red"
        '
        'btnWhite
        '
        Me.btnWhite.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.ColorWhite
        Me.btnWhite.Name = "btnWhite"
        Me.btnWhite.Size = New System.Drawing.Size(106, 22)
        Me.btnWhite.Text = "White"
        '
        'btnBlack
        '
        Me.btnBlack.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.BlackColor
        Me.btnBlack.Name = "btnBlack"
        Me.btnBlack.Size = New System.Drawing.Size(106, 22)
        Me.btnBlack.Text = "Black"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 54)
        '
        'btnLeft
        '
        Me.btnLeft.Enabled = False
        Me.btnLeft.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.LeftArrow
        Me.btnLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(36, 51)
        Me.btnLeft.Text = "Left"
        Me.btnLeft.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 54)
        '
        'btnDown
        '
        Me.btnDown.Enabled = False
        Me.btnDown.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.DownArrow
        Me.btnDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(43, 51)
        Me.btnDown.Text = "Down"
        Me.btnDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 54)
        '
        'btnUp
        '
        Me.btnUp.Enabled = False
        Me.btnUp.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.UpArrow
        Me.btnUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(36, 51)
        Me.btnUp.Text = "Up"
        Me.btnUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 54)
        '
        'btnRight
        '
        Me.btnRight.Enabled = False
        Me.btnRight.Image = Global.Asus_Transformer_Prime_Wallpaper_Maker.My.Resources.Resources.RightArrow
        Me.btnRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(39, 51)
        Me.btnRight.Text = "Right"
        Me.btnRight.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 54)
        '
        'OpenPicture
        '
        Me.OpenPicture.Filter = "Image Files (*.jpg;*.jpeg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png|JPEG Fi" & _
            "le ( *.jpg)|*.jpg|BMP File ( *.bmp)|*.bmp|PNG File ( *.png)|*.png|GIF File ( *.gi" & _
            "f)|*.gif"
        '
        'SavePicsDialog
        '
        Me.SavePicsDialog.Filter = "JPEG File ( *.jpg)|*.jpg|BMP File ( *.bmp)|*.bmp|PNG File ( *.png)|*.png|GIF File " & _
            "( *.gif)|*.gif"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1284, 782)
        Me.Controls.Add(Me.panelImage)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1300, 820)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asus Transformer Prime Wallpaper Maker"
        Me.panelImage.ResumeLayout(False)
        Me.panelImage.PerformLayout()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelImage As System.Windows.Forms.Panel
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSavePhoto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenPicture As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkerMode As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWhite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBlack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SavePicsDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator

End Class
