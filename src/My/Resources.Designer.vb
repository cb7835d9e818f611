Namespace My.Resources

    ''' <summary>
    ''' The program's images. The image files are not part of this source, so each one is a blank
    ''' placeholder of its size.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property ImgAddMaps() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgAdjust() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgBackCivUnitUA() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgBackCivUnitUR() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgCancel() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgCheckAll() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgCheckNone() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgClearAll() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgClose() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgFilterView() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgIllustrate() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgMagnify() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgMinus() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgScanFolder() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgSelectAll() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgSelectMaps() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgStar() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgStatusDownload() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend Function GetAppIcon() As System.Drawing.Icon
            Return System.Drawing.SystemIcons.Application
        End Function

        ' The path box's mark for a valid folder, an invalid one, and a failed start
        Friend Function GetValidImage() As System.Drawing.Image
            Return Blank()
        End Function

        Friend Function GetInvalidImage() As System.Drawing.Image
            Return Blank()
        End Function

        Friend Function GetErrorImage() As System.Drawing.Image
            Return Blank()
        End Function

        Private Function Blank() As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(16, 16)
        End Function

        Friend ReadOnly Property ImgAdd() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgRemove() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgEdit() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgOpenFolder() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgClean() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgAccept() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgHelp() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgForward() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgRewind() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgRefresh() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgTrashCanOpen() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

        Friend ReadOnly Property ImgEmail() As System.Drawing.Bitmap
            Get
                Return Blank()
            End Get
        End Property

    End Module

End Namespace
