Namespace My.Resources

    ''' <summary>
    ''' The program's images. Warning, the licence warning's footer image, is a blank placeholder.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property Warning() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(16, 16)
            End Get
        End Property
    End Module
End Namespace
