Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("QuadeRex.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property Background_600_256() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Background_600_256", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Background_600_275() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Background_600_275", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Background_600_460() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Background_600_460", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Background_850_580() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Background_850_580", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BackgroundImage_450_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BackgroundImage_450_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butAktivieren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butAktivieren", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butAlarm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butAlarm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butBeenden() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butBeenden", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butEdit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butEdit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butEdit24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butEdit24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butEdit48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butEdit48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butKey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butKey", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butKopieren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butKopieren", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butLeeren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butLeeren", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butLeerenKL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butLeerenKL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butLoeschen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butLoeschen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butManuell() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butManuell", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butNetzwerk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butNetzwerk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butNeu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butNeu", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butNeu24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butNeu24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butNeu48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butNeu48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butPrinter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butPrinter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butSchreiben() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butSchreiben", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butSearch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butSearch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butStep1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butStep1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butStep2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butStep2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butStep3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butStep3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butSuchenKL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butSuchenKL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property butWeiter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("butWeiter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RENBEDOR_Logo_458_71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RENBEDOR_Logo_458_71", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RENBEDOR_Logo_Header() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RENBEDOR_Logo_Header", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FSVPBIcon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("FSVPBIcon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property RENBEDORPruef() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RENBEDORPruef", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property RENBEDORPruefUser() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RENBEDORPruefUser", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property Help16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Help32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ico_AboArten16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_AboArten16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ico_AboArten32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_AboArten32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ico_Filtering16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_Filtering16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Information16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Information16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Information32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Information32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picAnimation_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picAnimation_Image", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchive16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchive16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchive32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchive32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveBrowse16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveBrowse16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveBrowse24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveBrowse24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveBrowse32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveBrowse32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveChange16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveChange16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveChange32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveChange32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveDuo16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveDuo16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveDuo24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveDuo24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveDuo32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveDuo32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveOpen16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveOpen16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveOpen32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveOpen32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchivePrint16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchivePrint16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchivePrint32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchivePrint32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveUpdate16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveUpdate16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveUpdate24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveUpdate24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveUpdate32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveUpdate32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZ16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZ16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZ32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZ32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZ64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZ64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZDelete16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZDelete16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZDelete32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZDelete32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZDelete64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZDelete64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZEdit16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZEdit16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZEdit32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZEdit32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZEdit64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZEdit64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZNew16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZNew16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZNew32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZNew32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZNew64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZNew64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZus16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZus16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZus32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZus32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZus64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZus64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusDelete16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusDelete16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusDelete32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusDelete32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusDelete64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusDelete64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusEdit16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusEdit16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusEdit32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusEdit32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusEdit64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusEdit64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusNew16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusNew16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusNew32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusNew32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusNew64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusNew64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusSearch16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusSearch16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusSearch32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusSearch32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArchiveZusSearch64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArchiveZusSearch64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArrowRight16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArrowRight16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picArrowRight32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picArrowRight32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBackgroundAssistent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBackgroundAssistent", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBook16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBook16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBook24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBook24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBook32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBook32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBookOpen16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBookOpen16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBookOpen24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBookOpen24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picBookOpen32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picBookOpen32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picCloseWindow16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picCloseWindow16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picCloseWindow24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picCloseWindow24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picCloseWindow32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picCloseWindow32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picCopy24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picCopy24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDelete16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDelete16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDelete32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDelete32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDocument16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDocument16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDocument24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDocument24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDocument32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDocument32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDocumentAdd24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDocumentAdd24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDocumentTextDown24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDocumentTextDown24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picDocumentTextSmallMultiDown24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picDocumentTextSmallMultiDown24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picEisenbahn16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picEisenbahn16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picEisenbahn32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picEisenbahn32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picEmployees16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picEmployees16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picEmployees24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picEmployees24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picEmployees32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picEmployees32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picExportToExcel16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picExportToExcel16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picExportToExcel24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picExportToExcel24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picExportToExcel32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picExportToExcel32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFilter_Dis24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFilter_Dis24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFilter16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFilter16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFilter24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFilter24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFilter32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFilter32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFirewallHelp16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFirewallHelp16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFirewallHelp32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFirewallHelp32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFirewallInternet16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFirewallInternet16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFirewallInternet32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFirewallInternet32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolder16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolder16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolder24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolder24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolder32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolder32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderArrowDown16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderArrowDown16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderArrowdown24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderArrowdown24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderOpen16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderOpen16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderOpen24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderOpen24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderOpen32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderOpen32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderOpenArrowDown16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderOpenArrowDown16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picFolderOpenArrowDown24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picFolderOpenArrowDown24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picGlossar16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picGlossar16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picGlossar32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picGlossar32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picHelp16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picHelp16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picHelp32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picHelp32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picHotline16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picHotline16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picHotline32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picHotline32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picImportFromExcel16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picImportFromExcel16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picImportFromExcel24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picImportFromExcel24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picImportFromExcel32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picImportFromExcel32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picInfo16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picInfo16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picInfo32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picInfo32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picInternetDownload16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picInternetDownload16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picInternetDownload32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picInternetDownload32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picMail16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picMail16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picMail32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picMail32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picNews16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picNews16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picNews24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picNews24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picNews32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picNews32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picOk16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picOk16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picOk32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picOk32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picOrganisation16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picOrganisation16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picOrganisation32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picOrganisation32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picPrint16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picPrint16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picPrint32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picPrint32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picProtectErrInternet16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picProtectErrInternet16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picProtectErrInternet32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picProtectErrInternet32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picProtectOk16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picProtectOk16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picProtectOk32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picProtectOk32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picProtectOkInternet16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picProtectOkInternet16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picProtectOkInternet32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picProtectOkInternet32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picRefreshUpdate32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picRefreshUpdate32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResources16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResources16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResources32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResources32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesAdd16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesAdd16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesAdd32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesAdd32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesAssistent16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesAssistent16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesAssistent32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesAssistent32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesDelete16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesDelete16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesDelete32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesDelete32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesEdit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesEdit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesEdit32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesEdit32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesImport16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesImport16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesImport32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesImport32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesNew", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesNew32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesNew32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesPrint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesPrint", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesPrint32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesPrint32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesSave16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesSave16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesSave32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesSave32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesSearch16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesSearch16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picResourcesSearch32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picResourcesSearch32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picRoad16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picRoad16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picRoad24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picRoad24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picRoad32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picRoad32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picSave16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picSave16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picSave32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picSave32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picServerOk16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picServerOk16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picServerOk32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picServerOk32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picShoppingCart16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picShoppingCart16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picShoppingCart24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picShoppingCart24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picShoppingCart32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picShoppingCart32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picSoftware16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picSoftware16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picSoftware32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picSoftware32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picSoftwareDownload16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picSoftwareDownload16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picSoftwareDownload32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picSoftwareDownload32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picTools16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picTools16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picTools24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picTools24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picTools32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picTools32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picTrashBin16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picTrashBin16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picTrashBin24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picTrashBin24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picTrashBin32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picTrashBin32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picWebPage16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picWebPage16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picWebPage32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picWebPage32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picZoom16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picZoom16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picZoom32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picZoom32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SecurityUnlock16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SecurityUnlock16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SecurityUnlock32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SecurityUnlock32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Send__Email_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Send__Email_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Send__Email_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Send__Email_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Settings16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Settings32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
