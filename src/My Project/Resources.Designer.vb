Namespace My.Resources

    'Stark typisierte Ressourcenklasse für die Bilder des Programms (My Project/Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("_3D_Skillboard.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = Value
            End Set
        End Property

        Friend ReadOnly Property menu_dashboard() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_dashboard", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_dashboard_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_dashboard_on", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_auswertung() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_auswertung", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_auswertung_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_auswertung_on", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_veranstaltung() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_veranstaltung", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_veranstaltung_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_veranstaltung_on", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_teilnehmer() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_teilnehmer", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_teilnehmer_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_teilnehmer_on", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_einstellungen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_einstellungen", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_einstellungen_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_einstellungen_on", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_bg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_bg", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_btn_off() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_btn_off", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property success() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("success", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fitasb1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fitasb1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property openfile() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("openfile", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
