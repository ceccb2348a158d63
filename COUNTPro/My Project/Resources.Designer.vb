'------------------------------------------------------------------------------
' My.Resources: the program's own pictures (blank placeholders in My Project\Resources).
' The pictures are kept as bytes, so that the resources build without a serializer.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("COUNTPro.Resources", GetType(Resources).Assembly)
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

        Private Function GetBitmap(ByVal name As String) As Global.System.Drawing.Bitmap
            Dim bytes As Byte() = CType(ResourceManager.GetObject(name, resourceCulture), Byte())
            Return New Global.System.Drawing.Bitmap(New Global.System.IO.MemoryStream(bytes))
        End Function

        Friend ReadOnly Property countcloud_ad() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("countcloud_ad")
            End Get
        End Property

        Friend ReadOnly Property CPBlueButton() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("CPBlueButton")
            End Get
        End Property
    End Module
End Namespace
