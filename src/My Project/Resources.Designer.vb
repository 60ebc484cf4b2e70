' The project's image resources: blank placeholders (the original images are not in the repository).
Namespace My.Resources

    <HideModuleName>
    Friend Module Resources

        Private Function Bos(boyut As Integer) As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(boyut, boyut)
        End Function

        Friend ReadOnly Property about_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property additem_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property additem_16x161 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property additem_16x162 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property additem_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property additem_32x321 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property additem_32x322 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property apply_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property apply_16x161 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property apply_16x162 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property boreport2_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property boreport2_16x161 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property boreport2_16x162 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property boreport2_16x163 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property boreport2_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property boreport2_32x321 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property boreport2_32x322 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property boreport2_32x323 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property chartsshowlegend_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property chartsshowlegend_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property clear_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property clear_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property close_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property close_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property exportfile_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property exportfile_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property formatnumbercurrency_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property print_16x16 As System.Drawing.Bitmap = Bos(16)
        Friend ReadOnly Property print_32x32 As System.Drawing.Bitmap = Bos(32)
        Friend ReadOnly Property sonstokgun16 As System.Drawing.Bitmap = Bos(16)

    End Module
End Namespace
