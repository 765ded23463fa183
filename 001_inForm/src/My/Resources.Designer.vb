Namespace My.Resources

    ''' <summary>
    ''' The project's images, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("inForm.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property application_form_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_form_add"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property computertobb1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("computertobb1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property connect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connect"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_open"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_table() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_table"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gps() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gps"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImportData() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImportData"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InsertPictureHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InsertPictureHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_save"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RemoveRow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RemoveRow"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RenameFolderHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RenameFolderHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property script_gear() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("script_gear"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SortAscending() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SortAscending"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SortDescending() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SortDescending"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TableHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TableHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property voice() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("voice"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
