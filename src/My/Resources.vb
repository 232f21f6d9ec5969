Namespace My.Resources

    ''' <summary>
    ''' The program's embedded pictures (blank placeholders under My\Resources).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        ''' <summary>
        ''' The name must exactly match the manifest name of a resource embedded in this assembly.
        ''' </summary>
        Private Function resourceStream(ByVal name As String) As IO.Stream
            Return GetType(Resources).Assembly.GetManifestResourceStream(name)
        End Function

        Friend ReadOnly Property trayIdle() As System.Drawing.Icon
            Get
                ' A new Icon is built from the stream on every read of this property.
                Return New System.Drawing.Icon(resourceStream("trayIdle.ico"))
            End Get
        End Property

        Friend ReadOnly Property pro() As System.Drawing.Bitmap
            Get
                ' A new Bitmap is created on every read, so each caller gets its own object.
                Return New System.Drawing.Bitmap(resourceStream("pro.png"))
            End Get
        End Property

    End Module

End Namespace
