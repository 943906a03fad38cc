Namespace My.Resources

    ' Strongly typed access to the images and sample programs in Resources.resx.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("PRIBERO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property media_pause() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_pause"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_play"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_stop_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_stop_red"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text_find() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("text_find"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text_find1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("text_find1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_as() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_as"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exiticon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exiticon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_plain() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_plain"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_edit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_up"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_plain_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_plain_red"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_plain_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_plain_green"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text_align_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("text_align_left"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text_align_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("text_align_right"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Example_1() As String
            Get
                Return ResourceManager.GetString("Example_1")
            End Get
        End Property

        Friend ReadOnly Property Example_2() As String
            Get
                Return ResourceManager.GetString("Example_2")
            End Get
        End Property

        Friend ReadOnly Property Example_3() As String
            Get
                Return ResourceManager.GetString("Example_3")
            End Get
        End Property

        Friend ReadOnly Property Example_4() As String
            Get
                Return ResourceManager.GetString("Example_4")
            End Get
        End Property

        Friend ReadOnly Property Example_5() As String
            Get
                Return ResourceManager.GetString("Example_5")
            End Get
        End Property

        Friend ReadOnly Property Example_6() As String
            Get
                Return ResourceManager.GetString("Example_6")
            End Get
        End Property

        Friend ReadOnly Property Example_7() As String
            Get
                Return ResourceManager.GetString("Example_7")
            End Get
        End Property

    End Module
End Namespace
