Namespace My.Resources

    ''' <summary>
    ''' The program's images from Resources.resx (My.Resources.Resources.X).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("JK_Magazyn3.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property connected_data_big() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connected_data_big"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KONTRAHENCI() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KONTRAHENCI"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LOGOWANIE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LOGOWANIE"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZASOBY() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZASOBY"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
