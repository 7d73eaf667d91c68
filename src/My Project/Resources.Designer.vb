Namespace My.Resources

    ' The images of Resources.resx (blank placeholders), read through one ResourceManager.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("bq76PL455AQ1_GUI.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property bq76PL455A_Q1_Splash() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bq76PL455A_Q1_Splash"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ti_hz_2c_pos_rgb_sm() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ti_hz_2c_pos_rgb_sm"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
