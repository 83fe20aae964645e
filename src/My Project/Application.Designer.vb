Namespace My
    ' The compiler's My template (MyType WindowsForms) supplies Sub Main, which runs this class.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Asus_Transformer_Prime_Wallpaper_Maker.MainForm
        End Sub
    End Class
End Namespace
