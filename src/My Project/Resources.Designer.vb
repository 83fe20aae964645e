Namespace My.Resources
    ''' <summary>
    ''' The toolbar images of Resources.resx. Each is a blank placeholder PNG under src/Resources.
    ''' </summary>
    <HideModuleName()>
    Friend Module Resources
        Private ReadOnly ResourceManager As New Global.System.Resources.ResourceManager("Asus_Transformer_Prime_Wallpaper_Maker.Resources", GetType(Resources).Assembly)

        Private Function Image(ByVal name As String) As Bitmap
            Return CType(ResourceManager.GetObject(name), Bitmap)
        End Function

        Friend ReadOnly Property openPhotoFile As Bitmap = Image("openPhotoFile")
        Friend ReadOnly Property SavePhoto As Bitmap = Image("SavePhoto")
        Friend ReadOnly Property ZoomIn As Bitmap = Image("ZoomIn")
        Friend ReadOnly Property ZoomOut As Bitmap = Image("ZoomOut")
        Friend ReadOnly Property colorPiker As Bitmap = Image("colorPiker")
        Friend ReadOnly Property BlueColor As Bitmap = Image("BlueColor")
        Friend ReadOnly Property RedColor As Bitmap = Image("RedColor")
        Friend ReadOnly Property ColorWhite As Bitmap = Image("ColorWhite")
        Friend ReadOnly Property BlackColor As Bitmap = Image("BlackColor")
        Friend ReadOnly Property LeftArrow As Bitmap = Image("LeftArrow")
        Friend ReadOnly Property DownArrow As Bitmap = Image("DownArrow")
        Friend ReadOnly Property UpArrow As Bitmap = Image("UpArrow")
        Friend ReadOnly Property RightArrow As Bitmap = Image("RightArrow")
    End Module
End Namespace
