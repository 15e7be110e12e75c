Namespace My.Resources

    ' The program's own images (Resources\*.png), embedded in hiddis.exe as hiddis.<name>.png.
    Friend Module Resources

        Private Function embeddedImage(ByVal imageName As String) As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("hiddis." & imageName & ".png"))
        End Function

        Friend ReadOnly Property disk() As Global.System.Drawing.Bitmap
            Get
                Return embeddedImage("disk")
            End Get
        End Property

        Friend ReadOnly Property pro() As Global.System.Drawing.Bitmap
            Get
                Return embeddedImage("pro")
            End Get
        End Property
    End Module
End Namespace
