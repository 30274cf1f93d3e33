Namespace My.Resources
    Friend Module Resources
        Private ReadOnly resourceMan As New Global.System.Resources.ResourceManager("Nations.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Gift() As System.Drawing.Bitmap
            Get
                ' GetObject gives Nothing when the resources hold no entry named Gift, and CType
                ' passes that Nothing on instead of throwing.
                Return CType(resourceMan.GetObject("Gift"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
