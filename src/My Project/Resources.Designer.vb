Option Strict On
Option Explicit On

Namespace My.Resources

    'CheckTree のツリー用画像（"DupCheck.Resources" から読む）
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DupCheck.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property cddrive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cddrive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property controlpanel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("controlpanel"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property floppydrive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("floppydrive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property localdrive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("localdrive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folderclosed() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folderclosed"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property network() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("network"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MyComputer() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MyComputer"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recycle() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recycle"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folderopen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folderopen"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property textFile() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("textFile"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
