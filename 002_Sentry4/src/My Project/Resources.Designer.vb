Option Strict On
Option Explicit On

Namespace My.Resources

    'The strongly-typed access to My Project\Resources.resx that Visual Basic generates for My.Resources.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Sentry4.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property OpenFileImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OpenFileImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveFileImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveFileImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PrintImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EventLogImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EventLogImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CommMonitorImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CommMonitorImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LiveReportImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LiveReportImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteRecordImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteRecordImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SortRecordsImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SortRecordsImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AlarmLogImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AlarmLogImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ParameterLogImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ParameterLogImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GenerateGraphImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GenerateGraphImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RemoteMonitoringImg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RemoteMonitoringImg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property locationsmall() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("locationsmall", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property YZ_logo() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("YZ_logo", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property FgDarkColor() As Global.System.Drawing.Color
            Get
                Return CType(ResourceManager.GetObject("FgDarkColor", resourceCulture), Global.System.Drawing.Color)
            End Get
        End Property
    End Module
End Namespace
