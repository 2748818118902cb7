Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    '''   A strongly typed resource class for looking up the entries of Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Blade_Runner_NGI.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property cover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cover", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Hintergrund() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Hintergrund", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Hintergrund_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Hintergrund_2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SCRN01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SCRN01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SCRN02() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SCRN02", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SCRN03() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SCRN03", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SCRN04() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SCRN04", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Setup_gif1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Setup_gif1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _exit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_exit", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exit_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit_2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property design_disc_found() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("design_disc_found", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property design_disc_waiting() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("design_disc_waiting", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gnome_dev_cdrom_audio() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gnome_dev_cdrom_audio", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property install() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("install", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ordner() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ordner", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ordner_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ordner_2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sndSplsh() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return CType(ResourceManager.GetStream("sndSplsh", resourceCulture), Global.System.IO.UnmanagedMemoryStream)
            End Get
        End Property

        Friend ReadOnly Property blader() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return CType(ResourceManager.GetStream("blader", resourceCulture), Global.System.IO.UnmanagedMemoryStream)
            End Get
        End Property

        Friend ReadOnly Property BLADEEXE() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADEEXE", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BLADEICO() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADEICO", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BLADE_GER() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADE_GER", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BLADE_ENG() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADE_ENG", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BLADE_FRE() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADE_FRE", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BLADE_SPA() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADE_SPA", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BLADE_ITA() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BLADE_ITA", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property BladeSDB() As Byte()
            Get
                Return CType(ResourceManager.GetObject("BladeSDB", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property D3D8() As Byte()
            Get
                Return CType(ResourceManager.GetObject("D3D8", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property D3DImm() As Byte()
            Get
                Return CType(ResourceManager.GetObject("D3DImm", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property DDraw() As Byte()
            Get
                Return CType(ResourceManager.GetObject("DDraw", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property dgVoodooCfg() As Byte()
            Get
                Return CType(ResourceManager.GetObject("dgVoodooCfg", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property dgVoodooCpl() As Byte()
            Get
                Return CType(ResourceManager.GetObject("dgVoodooCpl", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property aqrit() As Byte()
            Get
                Return CType(ResourceManager.GetObject("aqrit", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Patch() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Patch", resourceCulture), Byte())
            End Get
        End Property

    End Module

End Namespace
