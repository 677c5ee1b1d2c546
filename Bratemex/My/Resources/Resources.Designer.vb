Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Bratemex.Resources", GetType(Resources).Assembly)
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
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property _3D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("3D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property _3DIco() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("3DIco", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property _3DVrstvaPodlaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("3DVrstvaPodlaha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property _3DVrstvaSikma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("3DVrstvaSikma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property _3DVrstvaStena() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("3DVrstvaStena", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property _new() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_new", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property applications_windows() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("applications_windows", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property bodMosty() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bodMosty", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property bodMosty_sikma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bodMosty_sikma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property bodMostyPodlaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bodMostyPodlaha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property CharakteristickyVysekBodoveMosty() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CharakteristickyVysekBodoveMosty", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property CharakteristickyVysekLinMosty() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CharakteristickyVysekLinMosty", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property czech_flag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("czech_flag", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property DalšíOkrajPodm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DalšíOkrajPodm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property EcoseBalance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EcoseBalance", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property en_flag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_flag", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Hmozdinky() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hmozdinky", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Hmozdinky_sikma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hmozdinky_sikma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property HmozdinkyPodlaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HmozdinkyPodlaha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property homogenni() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("homogenni", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property homogenni_sikma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("homogenni_sikma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property homogenniPodlaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("homogenniPodlaha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property KI_Real_3D() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("KI_Real_3D", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property obvivel_logo_cs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("obvivel_logo_cs", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property linMost_sikma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("linMost_sikma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property linMosty() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("linMosty", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property linMostyPodlaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("linMostyPodlaha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property LogoKI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LogoKI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property move() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("move", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Okraj_Podmínky() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Okraj_Podmínky", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Options() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Options", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Podlaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Podlaha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property PodlahaIco() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("PodlahaIco", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property settings() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("settings", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property ŠikmáStřecha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ŠikmáStřecha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property ŠikmáStřechaIco() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ŠikmáStřechaIco", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Stěna() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stěna", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property StěnyIco() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("StěnyIco", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property str_Aby_se_zmeny_projevily_prave() As String
            Get
                Return ResourceManager.GetString("str_Aby_se_zmeny_projevily_prave", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Admitance_tepla_na_vnejsim_povrchu() As String
            Get
                Return ResourceManager.GetString("str_Admitance_tepla_na_vnejsim_povrchu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Admitance_tepla_na_vnitrnim_povrchu() As String
            Get
                Return ResourceManager.GetString("str_Admitance_tepla_na_vnitrnim_povrchu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Adresar_pro_ukladani_neni_platny() As String
            Get
                Return ResourceManager.GetString("str_Adresar_pro_ukladani_neni_platny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Aktualni_databazi_obdrzite_od() As String
            Get
                Return ResourceManager.GetString("str_Aktualni_databazi_obdrzite_od", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Aktualnost_overte_na_domovske() As String
            Get
                Return ResourceManager.GetString("str_Aktualnost_overte_na_domovske", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Akumulovana_nevyparena_vlhkost_na() As String
            Get
                Return ResourceManager.GetString("str_Akumulovana_nevyparena_vlhkost_na", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_avsak_bez_korekce_na_vzduchove_dutiny() As String
            Get
                Return ResourceManager.GetString("str_avsak_bez_korekce_na_vzduchove_dutiny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Behem_roku_konstrukci_nedochazi_ke() As String
            Get
                Return ResourceManager.GetString("str_Behem_roku_konstrukci_nedochazi_ke", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_bezrozmerne_vyjadreni_teploty() As String
            Get
                Return ResourceManager.GetString("str_bezrozmerne_vyjadreni_teploty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Bilance_vlhkosti_dle_CSN() As String
            Get
                Return ResourceManager.GetString("str_Bilance_vlhkosti_dle_CSN", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Bilance_vlhkosti_dle_CSN_EN_ISO() As String
            Get
                Return ResourceManager.GetString("str_Bilance_vlhkosti_dle_CSN_EN_ISO", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Bilance_vlhkosti_konstrukci() As String
            Get
                Return ResourceManager.GetString("str_Bilance_vlhkosti_konstrukci", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Bloky_se_protinaji() As String
            Get
                Return ResourceManager.GetString("str_Bloky_se_protinaji", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_bodovymi_tepelnymi_mosty() As String
            Get
                Return ResourceManager.GetString("str_bodovymi_tepelnymi_mosty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Cekejte() As String
            Get
                Return ResourceManager.GetString("str_Cekejte", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Celkem() As String
            Get
                Return ResourceManager.GetString("str_Celkem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_charakteristicka_hodnota_dle_CSN() As String
            Get
                Return ResourceManager.GetString("str_charakteristicka_hodnota_dle_CSN", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_charakteristicka_mK() As String
            Get
                Return ResourceManager.GetString("str_charakteristicka_mK", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Chvilicku_vyckejte_probiha_nacitani() As String
            Get
                Return ResourceManager.GetString("str_Chvilicku_vyckejte_probiha_nacitani", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_chyba_definici_stavebni_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_chyba_definici_stavebni_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Chyba_definici_Ti() As String
            Get
                Return ResourceManager.GetString("str_Chyba_definici_Ti", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Chyba_definici_venkovniho_prostredi() As String
            Get
                Return ResourceManager.GetString("str_Chyba_definici_venkovniho_prostredi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Chyba_nebyla_zadana_adresa_pro() As String
            Get
                Return ResourceManager.GetString("str_Chyba_nebyla_zadana_adresa_pro", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Chybna_definice_tridy_vlhkosti() As String
            Get
                Return ResourceManager.GetString("str_Chybna_definice_tridy_vlhkosti", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_ClimaWizzardLokality_csv() As String
            Get
                Return ResourceManager.GetString("str_ClimaWizzardLokality_csv", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_ClimaWizzardOblasti_csv() As String
            Get
                Return ResourceManager.GetString("str_ClimaWizzardOblasti_csv", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_CSN() As String
            Get
                Return ResourceManager.GetString("str_CSN", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_CSN_EN_ISO() As String
            Get
                Return ResourceManager.GetString("str_CSN_EN_ISO", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_CTRL_Delete() As String
            Get
                Return ResourceManager.GetString("str_CTRL_Delete", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Databaze() As String
            Get
                Return ResourceManager.GetString("str_Databaze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Databaze_nebyla_nalezena() As String
            Get
                Return ResourceManager.GetString("str_Databaze_nebyla_nalezena", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Databazi_nelze_ulozit_pod_jinym() As String
            Get
                Return ResourceManager.GetString("str_Databazi_nelze_ulozit_pod_jinym", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_deklarovana_hodnota() As String
            Get
                Return ResourceManager.GetString("str_deklarovana_hodnota", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_deklarovana_mK() As String
            Get
                Return ResourceManager.GetString("str_deklarovana_mK", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Delete() As String
            Get
                Return ResourceManager.GetString("str_Delete", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_dispozici_je_nova_verze_Aktualizace() As String
            Get
                Return ResourceManager.GetString("str_dispozici_je_nova_verze_Aktualizace", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_dle_CSN_EN_ISO() As String
            Get
                Return ResourceManager.GetString("str_dle_CSN_EN_ISO", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_dle_CSN_EN_ISO1() As String
            Get
                Return ResourceManager.GetString("str_dle_CSN_EN_ISO1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dne() As String
            Get
                Return ResourceManager.GetString("str_Dne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Do_souboru_nelze_zapisovat() As String
            Get
                Return ResourceManager.GetString("str_Do_souboru_nelze_zapisovat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Docasna_guma() As String
            Get
                Return ResourceManager.GetString("str_Docasna_guma", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_dolni_vodorovny_rez() As String
            Get
                Return ResourceManager.GetString("str_dolni_vodorovny_rez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Doslo_chybe_zmeny_nelze_vratit() As String
            Get
                Return ResourceManager.GetString("str_Doslo_chybe_zmeny_nelze_vratit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dynamicke_tepelne_charakteristiky() As String
            Get
                Return ResourceManager.GetString("str_Dynamicke_tepelne_charakteristiky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dynamicke_tepelne_charakteristiky1() As String
            Get
                Return ResourceManager.GetString("str_Dynamicke_tepelne_charakteristiky1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dynamicke_tepelne_charakteristiky11() As String
            Get
                Return ResourceManager.GetString("str_Dynamicke_tepelne_charakteristiky11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dynamicke_tepelne_charakteristiky2() As String
            Get
                Return ResourceManager.GetString("str_Dynamicke_tepelne_charakteristiky2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dynamicke_tepelne_charakteristiky3() As String
            Get
                Return ResourceManager.GetString("str_Dynamicke_tepelne_charakteristiky3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Dynamicky_soucinitel_prostupu_tepla() As String
            Get
                Return ResourceManager.GetString("str_Dynamicky_soucinitel_prostupu_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Editace_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Editace_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Editace_okrajovych_podminek() As String
            Get
                Return ResourceManager.GetString("str_Editace_okrajovych_podminek", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ekvivalentni_hodnota_soucinitele() As String
            Get
                Return ResourceManager.GetString("str_Ekvivalentni_hodnota_soucinitele", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Emisivita_vnitrniho_povrchu() As String
            Get
                Return ResourceManager.GetString("str_Emisivita_vnitrniho_povrchu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Existujici_okrajove_podminky_lze() As String
            Get
                Return ResourceManager.GetString("str_Existujici_okrajove_podminky_lze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Export_soucasne_databaze() As String
            Get
                Return ResourceManager.GetString("str_Export_soucasne_databaze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_exterier() As String
            Get
                Return ResourceManager.GetString("str_exterier", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Faktor_utlumu_pri_prostupu_tepla() As String
            Get
                Return ResourceManager.GetString("str_Faktor_utlumu_pri_prostupu_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_dyn_soucinitele() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_dyn_soucinitele", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_souctu_teplotnich_tok() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_souctu_teplotnich_tok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_tep_kmitu_vysekem_mezi() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_tep_kmitu_vysekem_mezi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_tep_kmitu_vysekem_tep() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_tep_kmitu_vysekem_tep", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_teplotniho_kmitu() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_teplotniho_kmitu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_teplotniho_kmitu_mezi() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_teplotniho_kmitu_mezi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Fazovy_posun_teplotniho_kmitu_tb() As String
            Get
                Return ResourceManager.GetString("str_Fazovy_posun_teplotniho_kmitu_tb", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Folie() As String
            Get
                Return ResourceManager.GetString("str_Folie", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Folie_LDS() As String
            Get
                Return ResourceManager.GetString("str_Folie_LDS", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Formular_definuje_vrstvu_bodovymi() As String
            Get
                Return ResourceManager.GetString("str_Formular_definuje_vrstvu_bodovymi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Formular_definuje_vrstvu_izolace() As String
            Get
                Return ResourceManager.GetString("str_Formular_definuje_vrstvu_izolace", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_fRsi_min_nejnizsi_pripustna_hodnota() As String
            Get
                Return ResourceManager.GetString("str_fRsi_min_nejnizsi_pripustna_hodnota", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Guma() As String
            Get
                Return ResourceManager.GetString("str_Guma", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_hlavni_mosty_svisle_ve_smeru_osy() As String
            Get
                Return ResourceManager.GetString("str_hlavni_mosty_svisle_ve_smeru_osy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_hlavni_mosty_ve_smeru_osy() As String
            Get
                Return ResourceManager.GetString("str_hlavni_mosty_ve_smeru_osy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hlavni_skupina_vsech_blok_nove_uloze() As String
            Get
                Return ResourceManager.GetString("str_Hlavni_skupina_vsech_blok_nove_uloze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hliny_jily() As String
            Get
                Return ResourceManager.GetString("str_Hliny_jily", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_hmozdinkami() As String
            Get
                Return ResourceManager.GetString("str_hmozdinkami", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hodnota_soucinitele_prestupu_tepla() As String
            Get
                Return ResourceManager.GetString("str_Hodnota_soucinitele_prestupu_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hodnotu_nelze_menit_je_vypoctena() As String
            Get
                Return ResourceManager.GetString("str_Hodnotu_nelze_menit_je_vypoctena", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hodnotu_nelze_menit_primo_kliknutim() As String
            Get
                Return ResourceManager.GetString("str_Hodnotu_nelze_menit_primo_kliknutim", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_horizontalni() As String
            Get
                Return ResourceManager.GetString("str_horizontalni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_horni_vodorovny_rez() As String
            Get
                Return ResourceManager.GetString("str_horni_vodorovny_rez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hotovo() As String
            Get
                Return ResourceManager.GetString("str_Hotovo", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Hranicni_podminky_se_protinaji() As String
            Get
                Return ResourceManager.GetString("str_Hranicni_podminky_se_protinaji", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_http_www_lannevel_cz() As String
            Get
                Return ResourceManager.GetString("str_http_www_lannevel_cz", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_http_www_lannevel_cz_ki_real() As String
            Get
                Return ResourceManager.GetString("str_http_www_lannevel_cz_ki_real", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_http_www_lannevel_cz_ki_real1() As String
            Get
                Return ResourceManager.GetString("str_http_www_lannevel_cz_ki_real1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Import_nove_databaze_materialy() As String
            Get
                Return ResourceManager.GetString("str_Import_nove_databaze_materialy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa() As String
            Get
                Return ResourceManager.GetString("str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa1() As String
            Get
                Return ResourceManager.GetString("str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa2() As String
            Get
                Return ResourceManager.GetString("str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Informace() As String
            Get
                Return ResourceManager.GetString("str_Informace", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Instalace_verze_byla_uspesna() As String
            Get
                Return ResourceManager.GetString("str_Instalace_verze_byla_uspesna", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Instalace_verze_se_nezdarila() As String
            Get
                Return ResourceManager.GetString("str_Instalace_verze_se_nezdarila", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_interier() As String
            Get
                Return ResourceManager.GetString("str_interier", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Izolace() As String
            Get
                Return ResourceManager.GetString("str_Izolace", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Je_treba_specifikovat_prostredi_na() As String
            Get
                Return ResourceManager.GetString("str_Je_treba_specifikovat_prostredi_na", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Jeden_ze_tri_rozmer_hranicni_podminky() As String
            Get
                Return ResourceManager.GetString("str_Jeden_ze_tri_rozmer_hranicni_podminky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Jeden_ze_tri_rozmer_musi_byt_nulovy_dva() As String
            Get
                Return ResourceManager.GetString("str_Jeden_ze_tri_rozmer_musi_byt_nulovy_dva", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_jiz_nedochazi_ke_kondenzaci_Pocitam() As String
            Get
                Return ResourceManager.GetString("str_jiz_nedochazi_ke_kondenzaci_Pocitam", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Katalog() As String
            Get
                Return ResourceManager.GetString("str_Katalog", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ke_konci_roku() As String
            Get
                Return ResourceManager.GetString("str_Ke_konci_roku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ke_zmene_poradi_radk_pouzijte_sipky_na() As String
            Get
                Return ResourceManager.GetString("str_Ke_zmene_poradi_radk_pouzijte_sipky_na", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_KI_Real_uloha() As String
            Get
                Return ResourceManager.GetString("str_KI_Real_uloha", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Klavesova_zkratka() As String
            Get
                Return ResourceManager.GetString("str_Klavesova_zkratka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_klik_vybira_blok_pod_kurzorem() As String
            Get
                Return ResourceManager.GetString("str_klik_vybira_blok_pod_kurzorem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_klik_vybira_povrch_bloku_pod_kurzorem() As String
            Get
                Return ResourceManager.GetString("str_klik_vybira_povrch_bloku_pod_kurzorem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Klikem_mazete_bloky_ktere_chcete() As String
            Get
                Return ResourceManager.GetString("str_Klikem_mazete_bloky_ktere_chcete", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Klikem_mazete_bloky_ktere_chcete1() As String
            Get
                Return ResourceManager.GetString("str_Klikem_mazete_bloky_ktere_chcete1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Klikem_skryvate_jednotlive_bloky() As String
            Get
                Return ResourceManager.GetString("str_Klikem_skryvate_jednotlive_bloky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_kolmo_vzh_ru() As String
            Get
                Return ResourceManager.GetString("str_kolmo_vzh_ru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_KomentarKProtokolu_pdf() As String
            Get
                Return ResourceManager.GetString("str_KomentarKProtokolu_pdf", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Kompaktni_skala() As String
            Get
                Return ResourceManager.GetString("str_Kompaktni_skala", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Kondenzace_obdobi_kg() As String
            Get
                Return ResourceManager.GetString("str_Kondenzace_obdobi_kg", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Kondenzace_obdobi_kg_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Kondenzace_obdobi_kg_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_jiz_obsahuje_jinou_x() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_jiz_obsahuje_jinou_x", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_jiz_obsahuje_jinou_y() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_jiz_obsahuje_jinou_y", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_jiz_obsahuje_jinou_z() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_jiz_obsahuje_jinou_z", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_obsahuje_dve_heterogenni_x() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_obsahuje_dve_heterogenni_x", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_obsahuje_dve_heterogenni_y() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_obsahuje_dve_heterogenni_y", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_obsahuje_dve_heterogenni_z() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_obsahuje_dve_heterogenni_z", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukce_obsahuje_vice_nez_jednu() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce_obsahuje_vice_nez_jednu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_konstrukce_tepelne_mosty() As String
            Get
                Return ResourceManager.GetString("str_konstrukce_tepelne_mosty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_konstrukci_dochazi_poprve_ke() As String
            Get
                Return ResourceManager.GetString("str_konstrukci_dochazi_poprve_ke", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukci_lze_editovat_rezimu_mysi() As String
            Get
                Return ResourceManager.GetString("str_Konstrukci_lze_editovat_rezimu_mysi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konstrukcni_materialy() As String
            Get
                Return ResourceManager.GetString("str_Konstrukcni_materialy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Konvektory() As String
            Get
                Return ResourceManager.GetString("str_Konvektory", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_kriticka_hodnota_teplotniho_faktoru() As String
            Get
                Return ResourceManager.GetString("str_kriticka_hodnota_teplotniho_faktoru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_kriticka_teplota_na_plose() As String
            Get
                Return ResourceManager.GetString("str_kriticka_teplota_na_plose", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_kriticka_vnitrni_povrchova_vlhkost() As String
            Get
                Return ResourceManager.GetString("str_kriticka_vnitrni_povrchova_vlhkost", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Kriticky_teplotni_faktor_na_vnitrnim() As String
            Get
                Return ResourceManager.GetString("str_Kriticky_teplotni_faktor_na_vnitrnim", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Krokev_sloupek_by_mel_byt_nejaky_pevny() As String
            Get
                Return ResourceManager.GetString("str_Krokev_sloupek_by_mel_byt_nejaky_pevny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Kvazihomogenni_vrstva() As String
            Get
                Return ResourceManager.GetString("str_Kvazihomogenni_vrstva", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_levy_svisly_rez() As String
            Get
                Return ResourceManager.GetString("str_levy_svisly_rez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_linearnimi_tepelnymi_mosty() As String
            Get
                Return ResourceManager.GetString("str_linearnimi_tepelnymi_mosty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_linearnimi_tepelnymi_mosty1() As String
            Get
                Return ResourceManager.GetString("str_linearnimi_tepelnymi_mosty1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Litujeme_ale_nedokazeme_zjistit_zda() As String
            Get
                Return ResourceManager.GetString("str_Litujeme_ale_nedokazeme_zjistit_zda", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Litujeme_ale_vypocet_nekonverguje() As String
            Get
                Return ResourceManager.GetString("str_Litujeme_ale_vypocet_nekonverguje", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Litujeme_ale_vypocet_pro_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Litujeme_ale_vypocet_pro_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Litujeme_pripojeni_internetu_nebylo() As String
            Get
                Return ResourceManager.GetString("str_Litujeme_pripojeni_internetu_nebylo", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Litujeme_udaje_databazi_izolaci() As String
            Get
                Return ResourceManager.GetString("str_Litujeme_udaje_databazi_izolaci", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ma_akumulovana_vlhkost_ke_konci() As String
            Get
                Return ResourceManager.GetString("str_Ma_akumulovana_vlhkost_ke_konci", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ma_akumulovana_vlhkost_pr_behu_roku() As String
            Get
                Return ResourceManager.GetString("str_Ma_akumulovana_vlhkost_pr_behu_roku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_mailto_jiri_novak_lannevel_com() As String
            Get
                Return ResourceManager.GetString("str_mailto_jiri_novak_lannevel_com", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_mailto_petra_dvorakova() As String
            Get
                Return ResourceManager.GetString("str_mailto_petra_dvorakova", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Material() As String
            Get
                Return ResourceManager.GetString("str_Material", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Materialy_nactene_ze_souboru() As String
            Get
                Return ResourceManager.GetString("str_Materialy_nactene_ze_souboru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Materialy_pouzite_aktualnim() As String
            Get
                Return ResourceManager.GetString("str_Materialy_pouzite_aktualnim", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mc_dilci_mnozstvi_vodni_pary() As String
            Get
                Return ResourceManager.GetString("str_Mc_dilci_mnozstvi_vodni_pary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mc_dilci_mnozstvi_vodni_pary1() As String
            Get
                Return ResourceManager.GetString("str_Mc_dilci_mnozstvi_vodni_pary1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mc_vodni_para_zkondenzovana_danem() As String
            Get
                Return ResourceManager.GetString("str_Mc_vodni_para_zkondenzovana_danem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mc_vodni_para_zkondenzovana_danem1() As String
            Get
                Return ResourceManager.GetString("str_Mc_vodni_para_zkondenzovana_danem1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mesic() As String
            Get
                Return ResourceManager.GetString("str_Mesic", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mev_dilci_mnozstvi_vodni_pary() As String
            Get
                Return ResourceManager.GetString("str_Mev_dilci_mnozstvi_vodni_pary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mev_dilci_mnozstvi_vodni_pary1() As String
            Get
                Return ResourceManager.GetString("str_Mev_dilci_mnozstvi_vodni_pary1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mev_vyparitelna_vodni_para_danem() As String
            Get
                Return ResourceManager.GetString("str_Mev_vyparitelna_vodni_para_danem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mev_vyparitelna_vodni_para_danem1() As String
            Get
                Return ResourceManager.GetString("str_Mev_vyparitelna_vodni_para_danem1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mev_vyparitelna_vodni_para_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Mev_vyparitelna_vodni_para_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_mezilehle_cary() As String
            Get
                Return ResourceManager.GetString("str_mezilehle_cary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Minimalni_rozmer_bloku_je_mm() As String
            Get
                Return ResourceManager.GetString("str_Minimalni_rozmer_bloku_je_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Minimalni_tloustka_vrstvy_je_mm() As String
            Get
                Return ResourceManager.GetString("str_Minimalni_tloustka_vrstvy_je_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Minimum_nem_ze_byt_vetsi_nez_maximum() As String
            Get
                Return ResourceManager.GetString("str_Minimum_nem_ze_byt_vetsi_nez_maximum", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_jsou_vice_nez_dve_hranicni() As String
            Get
                Return ResourceManager.GetString("str_modelu_jsou_vice_nez_dve_hranicni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_definovany_zadne() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_definovany_zadne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_definovany_zadne_bloky() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_definovany_zadne_bloky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_definovany_zadne1() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_definovany_zadne1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_definovany_zadne11() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_definovany_zadne11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_definovany_zadne2() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_definovany_zadne2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_definovany_zadne21() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_definovany_zadne21", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_modelu_nejsou_zadne_plochy() As String
            Get
                Return ResourceManager.GetString("str_modelu_nejsou_zadne_plochy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Modul() As String
            Get
                Return ResourceManager.GetString("str_Modul", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Moje_preddefinovana_skladba() As String
            Get
                Return ResourceManager.GetString("str_Moje_preddefinovana_skladba", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mys_docasna_guma_Klik_mysi_maze() As String
            Get
                Return ResourceManager.GetString("str_Mys_docasna_guma_Klik_mysi_maze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mys_guma_Klik_mysi_maze_jednotlive() As String
            Get
                Return ResourceManager.GetString("str_Mys_guma_Klik_mysi_maze_jednotlive", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mys_informace_Po_kliku_mysi_se_zobrazi() As String
            Get
                Return ResourceManager.GetString("str_Mys_informace_Po_kliku_mysi_se_zobrazi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mys_otaceni_kamery_okolo_stredu() As String
            Get
                Return ResourceManager.GetString("str_Mys_otaceni_kamery_okolo_stredu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mys_pohyb_kamery_smer_pohledu_se() As String
            Get
                Return ResourceManager.GetString("str_Mys_pohyb_kamery_smer_pohledu_se", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mys_vyber_Mysi_vybirate_objekt() As String
            Get
                Return ResourceManager.GetString("str_Mys_vyber_Mysi_vybirate_objekt", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_ridite_otacivy_pohyb_kamery() As String
            Get
                Return ResourceManager.GetString("str_Mysi_ridite_otacivy_pohyb_kamery", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_ridite_otacivy_pohyb_kamery1() As String
            Get
                Return ResourceManager.GetString("str_Mysi_ridite_otacivy_pohyb_kamery1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_ridite_pohyb_kamery_smer_pohledu() As String
            Get
                Return ResourceManager.GetString("str_Mysi_ridite_pohyb_kamery_smer_pohledu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_ridite_pohyb_kamery_smer_pohledu1() As String
            Get
                Return ResourceManager.GetString("str_Mysi_ridite_pohyb_kamery_smer_pohledu1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_vyberte_libovolnou_cervene() As String
            Get
                Return ResourceManager.GetString("str_Mysi_vyberte_libovolnou_cervene", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_vyberte_libovolnou_cervene1() As String
            Get
                Return ResourceManager.GetString("str_Mysi_vyberte_libovolnou_cervene1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Mysi_vybirate_objekt() As String
            Get
                Return ResourceManager.GetString("str_Mysi_vybirate_objekt", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Na_konci_vypoctoveho_roku_je() As String
            Get
                Return ResourceManager.GetString("str_Na_konci_vypoctoveho_roku_je", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Na_konci_vypoctoveho_roku_je1() As String
            Get
                Return ResourceManager.GetString("str_Na_konci_vypoctoveho_roku_je1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Na_vybranou_plochu_prilep_novy_blok() As String
            Get
                Return ResourceManager.GetString("str_Na_vybranou_plochu_prilep_novy_blok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_navrhova_hodnota_dle_CSN_priloha() As String
            Get
                Return ResourceManager.GetString("str_navrhova_hodnota_dle_CSN_priloha", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_navrhova_mK() As String
            Get
                Return ResourceManager.GetString("str_navrhova_mK", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Navrhove() As String
            Get
                Return ResourceManager.GetString("str_Navrhove", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nehomogenni_bloky_nactene_ze_souboru() As String
            Get
                Return ResourceManager.GetString("str_Nehomogenni_bloky_nactene_ze_souboru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nehomogenni_bloky_pouzite_aktualnim() As String
            Get
                Return ResourceManager.GetString("str_Nehomogenni_bloky_pouzite_aktualnim", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejistota_vlhkosti() As String
            Get
                Return ResourceManager.GetString("str_Nejistota_vlhkosti", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_nejnizsi_teplota_na_vnitrni_plose() As String
            Get
                Return ResourceManager.GetString("str_nejnizsi_teplota_na_vnitrni_plose", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_mysi_vyberte_libovolnou() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_mysi_vyberte_libovolnou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_co_se_ma_vlozit_do() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_co_se_ma_vlozit_do", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_hranicni_podminku() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_hranicni_podminku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_material_izolace() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_material_izolace", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_povrch_na_ktery_se_ma() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_povrch_na_ktery_se_ma", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_stat() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_stat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_typ_zeminy() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_typ_zeminy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyberte_vypoctove_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyberte_vypoctove_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nejprve_vyplnte_tloustku_izolacni() As String
            Get
                Return ResourceManager.GetString("str_Nejprve_vyplnte_tloustku_izolacni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_nejvyssi_hodnot_fRsi_min_behem() As String
            Get
                Return ResourceManager.GetString("str_nejvyssi_hodnot_fRsi_min_behem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nektery_udaj_neni_vyplnen_ve_spravnem() As String
            Get
                Return ResourceManager.GetString("str_Nektery_udaj_neni_vyplnen_ve_spravnem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_definovana_navrhova_teplota() As String
            Get
                Return ResourceManager.GetString("str_Neni_definovana_navrhova_teplota", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_definovana_navrhova_venkovni() As String
            Get
                Return ResourceManager.GetString("str_Neni_definovana_navrhova_venkovni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_definovana_navrhova_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_Neni_definovana_navrhova_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_udan_zp_sob_vytapeni_budovy() As String
            Get
                Return ResourceManager.GetString("str_Neni_udan_zp_sob_vytapeni_budovy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_uveden_zp_sob_vytapeni_budovy() As String
            Get
                Return ResourceManager.GetString("str_Neni_uveden_zp_sob_vytapeni_budovy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_zadan_typ_stavebni_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Neni_zadan_typ_stavebni_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Neni_zadana_vlhkostni_trida() As String
            Get
                Return ResourceManager.GetString("str_Neni_zadana_vlhkostni_trida", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_nevyhovuje() As String
            Get
                Return ResourceManager.GetString("str_nevyhovuje", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nevytapeny_prostor_Re_Re() As String
            Get
                Return ResourceManager.GetString("str_Nevytapeny_prostor_Re_Re", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nezadali_jste_nadmorskou_vysku() As String
            Get
                Return ResourceManager.GetString("str_Nezadali_jste_nadmorskou_vysku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nezadali_jste_navrhovou_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_Nezadali_jste_navrhovou_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nezadali_jste_obvod_podlahy_nebo_je() As String
            Get
                Return ResourceManager.GetString("str_Nezadali_jste_obvod_podlahy_nebo_je", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nezadali_jste_plochu_podlahy_nebo_je() As String
            Get
                Return ResourceManager.GetString("str_Nezadali_jste_plochu_podlahy_nebo_je", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Nizkoenergeticke_budovy() As String
            Get
                Return ResourceManager.GetString("str_Nizkoenergeticke_budovy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Number_of_Visuals_Hit() As String
            Get
                Return ResourceManager.GetString("str_Number_of_Visuals_Hit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_obdobi() As String
            Get
                Return ResourceManager.GetString("str_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_obdobi2() As String
            Get
                Return ResourceManager.GetString("str_obdobi2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_obdobi3() As String
            Get
                Return ResourceManager.GetString("str_obdobi3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Obr_Bilance_zkondenzovane_vodni_pary() As String
            Get
                Return ResourceManager.GetString("str_Obr_Bilance_zkondenzovane_vodni_pary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Obr_Pohled_na_konstrukci() As String
            Get
                Return ResourceManager.GetString("str_Obr_Pohled_na_konstrukci", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Obr_Umisteni_okrajovych_podminek() As String
            Get
                Return ResourceManager.GetString("str_Obr_Umisteni_okrajovych_podminek", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_odhad_navrhove_hodnoty_dle_CSN_EN_ISO() As String
            Get
                Return ResourceManager.GetString("str_odhad_navrhove_hodnoty_dle_CSN_EN_ISO", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Odhad_vypocteny_ze_stavajicich() As String
            Get
                Return ResourceManager.GetString("str_Odhad_vypocteny_ze_stavajicich", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Okno_nelze_uzavrit_dokud_probiha() As String
            Get
                Return ResourceManager.GetString("str_Okno_nelze_uzavrit_dokud_probiha", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Okrajova_podminka() As String
            Get
                Return ResourceManager.GetString("str_Okrajova_podminka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Okrajova_podminka1() As String
            Get
                Return ResourceManager.GetString("str_Okrajova_podminka1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Okrajova_podminka2() As String
            Get
                Return ResourceManager.GetString("str_Okrajova_podminka2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Okrajove_podminky_pouzite_pro() As String
            Get
                Return ResourceManager.GetString("str_Okrajove_podminky_pouzite_pro", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Opakovanym_stiskem_otacej() As String
            Get
                Return ResourceManager.GetString("str_Opakovanym_stiskem_otacej", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Opakovanym_stiskem_tlacitka_Otacej() As String
            Get
                Return ResourceManager.GetString("str_Opakovanym_stiskem_tlacitka_Otacej", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Opravdu_chcete_zadat_nulovy_pocet() As String
            Get
                Return ResourceManager.GetString("str_Opravdu_chcete_zadat_nulovy_pocet", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Opravdu_nechcete_nic_vypocitat() As String
            Get
                Return ResourceManager.GetString("str_Opravdu_nechcete_nic_vypocitat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Opravdu_si_prejete_odstranit_tuto() As String
            Get
                Return ResourceManager.GetString("str_Opravdu_si_prejete_odstranit_tuto", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Otacej() As String
            Get
                Return ResourceManager.GetString("str_Otacej", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Otaceni_kamery() As String
            Get
                Return ResourceManager.GetString("str_Otaceni_kamery", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Otaceni_vyberu() As String
            Get
                Return ResourceManager.GetString("str_Otaceni_vyberu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Otevrit_ve_editoru_ctrl() As String
            Get
                Return ResourceManager.GetString("str_Otevrit_ve_editoru_ctrl", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Otocit_poradi_vrstev() As String
            Get
                Return ResourceManager.GetString("str_Otocit_poradi_vrstev", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Overeni_data_setupu_se_nezdarilo() As String
            Get
                Return ResourceManager.GetString("str_Overeni_data_setupu_se_nezdarilo", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_parametry_vypoctu() As String
            Get
                Return ResourceManager.GetString("str_parametry_vypoctu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Perioda_teplotniho_kmitu() As String
            Get
                Return ResourceManager.GetString("str_Perioda_teplotniho_kmitu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Periodicky_prostup_tepla() As String
            Get
                Return ResourceManager.GetString("str_Periodicky_prostup_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pisky_sterky() As String
            Get
                Return ResourceManager.GetString("str_Pisky_sterky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Plocha() As String
            Get
                Return ResourceManager.GetString("str_Plocha", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Plocha_strecha_strop() As String
            Get
                Return ResourceManager.GetString("str_Plocha_strecha_strop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_plocha1() As String
            Get
                Return ResourceManager.GetString("str_plocha1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Po_kliknuti_mysi_na_povrch_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Po_kliknuti_mysi_na_povrch_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Po_kliknuti_mysi_na_povrch_konstrukce1() As String
            Get
                Return ResourceManager.GetString("str_Po_kliknuti_mysi_na_povrch_konstrukce1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Po_kliknuti_mysi_na_povrch_konstrukce2() As String
            Get
                Return ResourceManager.GetString("str_Po_kliknuti_mysi_na_povrch_konstrukce2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Po_kliknuti_mysi_na_povrch_konstrukce3() As String
            Get
                Return ResourceManager.GetString("str_Po_kliknuti_mysi_na_povrch_konstrukce3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Po_kliknuti_mysi_na_povrchovou() As String
            Get
                Return ResourceManager.GetString("str_Po_kliknuti_mysi_na_povrchovou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podlaha_strop() As String
            Get
                Return ResourceManager.GetString("str_Podlaha_strop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_podle_CSN_EN_ISO_CSN_EN_ISO_CSN_CSN_EN_ISO() As String
            Get
                Return ResourceManager.GetString("str_podle_CSN_EN_ISO_CSN_EN_ISO_CSN_CSN_EN_ISO", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_podle_rozmer_plochy_zete_je_ovsem() As String
            Get
                Return ResourceManager.GetString("str_podle_rozmer_plochy_zete_je_ovsem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podminka() As String
            Get
                Return ResourceManager.GetString("str_Podminka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_podminka_je_exterieru() As String
            Get
                Return ResourceManager.GetString("str_podminka_je_exterieru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_podminka_je_interieru() As String
            Get
                Return ResourceManager.GetString("str_podminka_je_interieru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_podminka1() As String
            Get
                Return ResourceManager.GetString("str_podminka1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podminka2() As String
            Get
                Return ResourceManager.GetString("str_Podminka2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podminka3() As String
            Get
                Return ResourceManager.GetString("str_Podminka3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podstresni_prostor_pod_netesnou() As String
            Get
                Return ResourceManager.GetString("str_Podstresni_prostor_pod_netesnou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podstresni_prostor_pod_tesnou() As String
            Get
                Return ResourceManager.GetString("str_Podstresni_prostor_pod_tesnou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Podstresni_prostor_pod_tesnou1() As String
            Get
                Return ResourceManager.GetString("str_Podstresni_prostor_pod_tesnou1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pohyb_kamery() As String
            Get
                Return ResourceManager.GetString("str_Pohyb_kamery", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pojmenujte_nove_okrajove_podminky() As String
            Get
                Return ResourceManager.GetString("str_Pojmenujte_nove_okrajove_podminky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pojmenujte_novou_vrstvu() As String
            Get
                Return ResourceManager.GetString("str_Pojmenujte_novou_vrstvu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pojmenujte_vkladanou_skupinu_blok() As String
            Get
                Return ResourceManager.GetString("str_Pojmenujte_vkladanou_skupinu_blok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pokud_lepite_blok_na_vybranou_plochu() As String
            Get
                Return ResourceManager.GetString("str_Pokud_lepite_blok_na_vybranou_plochu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pokud_pridavate_nehomogenni_blok_je() As String
            Get
                Return ResourceManager.GetString("str_Pokud_pridavate_nehomogenni_blok_je", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pomoci_nastroje_Docasna_guma_jste() As String
            Get
                Return ResourceManager.GetString("str_Pomoci_nastroje_Docasna_guma_jste", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pomoci_nastroje_Docasna_guma_jste11() As String
            Get
                Return ResourceManager.GetString("str_Pomoci_nastroje_Docasna_guma_jste11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pomoci_nastroje_Docasna_guma_jste2() As String
            Get
                Return ResourceManager.GetString("str_Pomoci_nastroje_Docasna_guma_jste2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pomoci_teto_funkce_si_lze_prohlednout() As String
            Get
                Return ResourceManager.GetString("str_Pomoci_teto_funkce_si_lze_prohlednout", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pomoci_teto_funkce_si_lze_prohlednout1() As String
            Get
                Return ResourceManager.GetString("str_Pomoci_teto_funkce_si_lze_prohlednout1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Posledni_blok_nelze_smazat_zete_ale() As String
            Get
                Return ResourceManager.GetString("str_Posledni_blok_nelze_smazat_zete_ale", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Posledni_kliknuti_vybira_celou_ulohu() As String
            Get
                Return ResourceManager.GetString("str_Posledni_kliknuti_vybira_celou_ulohu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Potencial_odparu_obdobi_kg() As String
            Get
                Return ResourceManager.GetString("str_Potencial_odparu_obdobi_kg", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Potencial_odparu_obdobi_kg_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Potencial_odparu_obdobi_kg_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pouzivate_nejnovejsi_verzi_programu() As String
            Get
                Return ResourceManager.GetString("str_Pouzivate_nejnovejsi_verzi_programu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pouzivate_zastaralou_verzi_programu() As String
            Get
                Return ResourceManager.GetString("str_Pouzivate_zastaralou_verzi_programu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Povrchove_upravy() As String
            Get
                Return ResourceManager.GetString("str_Povrchove_upravy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_fRsi_fRsi_cr_je_splnen_pro() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_fRsi_fRsi_cr_je_splnen_pro", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_fRsi_fRsi_cr_neni_splnen() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_fRsi_fRsi_cr_neni_splnen", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_fRsi_fRsi_max_je_splnen_pro() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_fRsi_fRsi_max_je_splnen_pro", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_fRsi_fRsi_max_neni_splnen() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_fRsi_fRsi_max_neni_splnen", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_Mc_an_Mev_an_neni_splnen() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_Mc_an_Mev_an_neni_splnen", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_na_minimalni_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_na_minimalni_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_na_minimalni_vnitrni1() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_na_minimalni_vnitrni1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_na_minimalni_vnitrni11() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_na_minimalni_vnitrni11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozadavek_na_minimalni_vnitrni2() As String
            Get
                Return ResourceManager.GetString("str_Pozadavek_na_minimalni_vnitrni2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozice_kurzoru() As String
            Get
                Return ResourceManager.GetString("str_Pozice_kurzoru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pozice_kurzoru1() As String
            Get
                Return ResourceManager.GetString("str_Pozice_kurzoru1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_PoZmeneJazyka() As String
            Get
                Return ResourceManager.GetString("str_PoZmeneJazyka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Poznamka() As String
            Get
                Return ResourceManager.GetString("str_Poznamka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Poznamky() As String
            Get
                Return ResourceManager.GetString("str_Poznamky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pr_behu_vypoctoveho_roku_dochazi_ke() As String
            Get
                Return ResourceManager.GetString("str_pr_behu_vypoctoveho_roku_dochazi_ke", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pr_behu_vypoctoveho_roku_nedochazi_ke() As String
            Get
                Return ResourceManager.GetString("str_pr_behu_vypoctoveho_roku_nedochazi_ke", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pr_vodce_vnejsi_klima() As String
            Get
                Return ResourceManager.GetString("str_Pr_vodce_vnejsi_klima", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pr_vodce_vnitrni_klima() As String
            Get
                Return ResourceManager.GetString("str_Pr_vodce_vnitrni_klima", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pravy_svisly_rez() As String
            Get
                Return ResourceManager.GetString("str_pravy_svisly_rez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pred_zahajenim_vypoctu_doporucujeme() As String
            Get
                Return ResourceManager.GetString("str_Pred_zahajenim_vypoctu_doporucujeme", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Predbezna_hodnota() As String
            Get
                Return ResourceManager.GetString("str_Predbezna_hodnota", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Predbezny_velmi_hruby_odhad_hodnoty() As String
            Get
                Return ResourceManager.GetString("str_Predbezny_velmi_hruby_odhad_hodnoty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_predni_svisly_rez() As String
            Get
                Return ResourceManager.GetString("str_predni_svisly_rez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_predposledni_kliknuti_vybira() As String
            Get
                Return ResourceManager.GetString("str_predposledni_kliknuti_vybira", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Prenosova_matice() As String
            Get
                Return ResourceManager.GetString("str_Prenosova_matice", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pricne_mosty_ve_smeru_osy() As String
            Get
                Return ResourceManager.GetString("str_pricne_mosty_ve_smeru_osy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pricne_mosty_vodorovne_ve_smeru_osy() As String
            Get
                Return ResourceManager.GetString("str_pricne_mosty_vodorovne_ve_smeru_osy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pricnymi_linearnimi_tepelnymi_mosty() As String
            Get
                Return ResourceManager.GetString("str_pricnymi_linearnimi_tepelnymi_mosty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pricnymi_linearnimi_tepelnymi_mosty1() As String
            Get
                Return ResourceManager.GetString("str_pricnymi_linearnimi_tepelnymi_mosty1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pridavat_dalsi_okrajovou_podminku_ma() As String
            Get
                Return ResourceManager.GetString("str_Pridavat_dalsi_okrajovou_podminku_ma", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pripravuji_vystupni_protokol() As String
            Get
                Return ResourceManager.GetString("str_Pripravuji_vystupni_protokol", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Prirazka_Uf_zcela_znehodnocuje() As String
            Get
                Return ResourceManager.GetString("str_Prirazka_Uf_zcela_znehodnocuje", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pro_nabidku_lokalit_je_treba_nejprve() As String
            Get
                Return ResourceManager.GetString("str_Pro_nabidku_lokalit_je_treba_nejprve", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pro_nacteni_databaze_je_treba() As String
            Get
                Return ResourceManager.GetString("str_Pro_nacteni_databaze_je_treba", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pro_trvale_odstraneni_blok_materialu() As String
            Get
                Return ResourceManager.GetString("str_Pro_trvale_odstraneni_blok_materialu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Pro_tuto_lokalizaci_neexistuji() As String
            Get
                Return ResourceManager.GetString("str_Pro_tuto_lokalizaci_neexistuji", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pro_vypocet_bilance_vlhkosti_dle_CSN() As String
            Get
                Return ResourceManager.GetString("str_pro_vypocet_bilance_vlhkosti_dle_CSN", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pro_vypocet_dynamickych() As String
            Get
                Return ResourceManager.GetString("str_pro_vypocet_dynamickych", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_pro_vypocet_soucinitele_prostupu() As String
            Get
                Return ResourceManager.GetString("str_pro_vypocet_soucinitele_prostupu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Probiha_vypocet_cekejte() As String
            Get
                Return ResourceManager.GetString("str_Probiha_vypocet_cekejte", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Produkt_je_registrovan_na_jmeno() As String
            Get
                Return ResourceManager.GetString("str_Produkt_je_registrovan_na_jmeno", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Projekt_neni_ulozen_opravdu_chcete() As String
            Get
                Return ResourceManager.GetString("str_Projekt_neni_ulozen_opravdu_chcete", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Projekt_neni_ulozen_otevrenim_jineho() As String
            Get
                Return ResourceManager.GetString("str_Projekt_neni_ulozen_otevrenim_jineho", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Projekt_neobsahuje_zadne_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_Projekt_neobsahuje_zadne_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Projekt_se_nepodarilo_ulozit() As String
            Get
                Return ResourceManager.GetString("str_Projekt_se_nepodarilo_ulozit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_projektu_nejsou_definovany_zadne() As String
            Get
                Return ResourceManager.GetString("str_projektu_nejsou_definovany_zadne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Prostup_tepla() As String
            Get
                Return ResourceManager.GetString("str_Prostup_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Protokol_nebyl_ulozen() As String
            Get
                Return ResourceManager.GetString("str_Protokol_nebyl_ulozen", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Protokol_ulozte_jako() As String
            Get
                Return ResourceManager.GetString("str_Protokol_ulozte_jako", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Radiatory() As String
            Get
                Return ResourceManager.GetString("str_Radiatory", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_relativni_vlhkost_na_plose() As String
            Get
                Return ResourceManager.GetString("str_relativni_vlhkost_na_plose", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Rezim_otaceni_ukoncete_tlacitkem_Esc() As String
            Get
                Return ResourceManager.GetString("str_Rezim_otaceni_ukoncete_tlacitkem_Esc", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Rocni_mnozstvi_vyparitelne_vodni() As String
            Get
                Return ResourceManager.GetString("str_Rocni_mnozstvi_vyparitelne_vodni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Rocni_mnozstvi_zkondenzovane_vodni() As String
            Get
                Return ResourceManager.GetString("str_Rocni_mnozstvi_zkondenzovane_vodni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Rozmer_charakteristickeho_vyseku() As String
            Get
                Return ResourceManager.GetString("str_Rozmer_charakteristickeho_vyseku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Rozmery_lze_zadavat_jen_na_desetiny() As String
            Get
                Return ResourceManager.GetString("str_Rozmery_lze_zadavat_jen_na_desetiny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Salavy_nizkoteplotni_zdroj() As String
            Get
                Return ResourceManager.GetString("str_Salavy_nizkoteplotni_zdroj", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_shora_dol() As String
            Get
                Return ResourceManager.GetString("str_shora_dol", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_si_min_nejnizsi_pripustna_teplota_na() As String
            Get
                Return ResourceManager.GetString("str_si_min_nejnizsi_pripustna_teplota_na", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_si_teplota_nejchladnejsiho_mista_na() As String
            Get
                Return ResourceManager.GetString("str_si_teplota_nejchladnejsiho_mista_na", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sikma_strecha() As String
            Get
                Return ResourceManager.GetString("str_Sikma_strecha", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_sikmo_vzh_ru() As String
            Get
                Return ResourceManager.GetString("str_sikmo_vzh_ru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Silne_vetrana_vzduchova_vrstva_Re_Ri() As String
            Get
                Return ResourceManager.GetString("str_Silne_vetrana_vzduchova_vrstva_Re_Ri", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_rezu_ve_smeru_osy_mm() As String
            Get
                Return ResourceManager.GetString("str_Sirka_rezu_ve_smeru_osy_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_rezu_ve_smeru_osy_mm1() As String
            Get
                Return ResourceManager.GetString("str_Sirka_rezu_ve_smeru_osy_mm1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_rezu_ve_smeru_osy_mm2() As String
            Get
                Return ResourceManager.GetString("str_Sirka_rezu_ve_smeru_osy_mm2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_ve_smeru_osy_mm() As String
            Get
                Return ResourceManager.GetString("str_Sirka_ve_smeru_osy_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_ve_smeru_osy_mm1() As String
            Get
                Return ResourceManager.GetString("str_Sirka_ve_smeru_osy_mm1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_ve_smeru_osy_mm2() As String
            Get
                Return ResourceManager.GetString("str_Sirka_ve_smeru_osy_mm2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_vrstvy_ve_smeru_x() As String
            Get
                Return ResourceManager.GetString("str_Sirka_vrstvy_ve_smeru_x", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirka_vrstvy_ve_smeru_z() As String
            Get
                Return ResourceManager.GetString("str_Sirka_vrstvy_ve_smeru_z", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirku_hranicni_podminky_skupiny_ve() As String
            Get
                Return ResourceManager.GetString("str_Sirku_hranicni_podminky_skupiny_ve", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sirku_ve_smeru_nelze_zmenit() As String
            Get
                Return ResourceManager.GetString("str_Sirku_ve_smeru_nelze_zmenit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Sit_Vypocet_trval() As String
            Get
                Return ResourceManager.GetString("str_Sit_Vypocet_trval", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Skladba_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Skladba_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Skupina_okrajovych_podminek() As String
            Get
                Return ResourceManager.GetString("str_Skupina_okrajovych_podminek", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Smazane_bloky_lze_vratit_tlacitkem() As String
            Get
                Return ResourceManager.GetString("str_Smazane_bloky_lze_vratit_tlacitkem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Software() As String
            Get
                Return ResourceManager.GetString("str_Software", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soubor() As String
            Get
                Return ResourceManager.GetString("str_Soubor", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soubor_nelze_otevrit_pravdepodobne() As String
            Get
                Return ResourceManager.GetString("str_Soubor_nelze_otevrit_pravdepodobne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_soubory_csv() As String
            Get
                Return ResourceManager.GetString("str_soubory_csv", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_soubory_pdf() As String
            Get
                Return ResourceManager.GetString("str_soubory_pdf", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_soubory_Real() As String
            Get
                Return ResourceManager.GetString("str_soubory_Real", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucet_abs_hodnot_tep_tok_pres_okraj() As String
            Get
                Return ResourceManager.GetString("str_Soucet_abs_hodnot_tep_tok_pres_okraj", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucet_tep_tok_pres_okraj_podminky() As String
            Get
                Return ResourceManager.GetString("str_Soucet_tep_tok_pres_okraj_podminky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucinitel_prostupu_tepla() As String
            Get
                Return ResourceManager.GetString("str_Soucinitel_prostupu_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucinitel_prostupu_tepla_je_uveden() As String
            Get
                Return ResourceManager.GetString("str_Soucinitel_prostupu_tepla_je_uveden", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucinitel_prostupu_tepla_nelze_pro() As String
            Get
                Return ResourceManager.GetString("str_Soucinitel_prostupu_tepla_nelze_pro", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucinitel_prostupu_tepla_nelze_pro1() As String
            Get
                Return ResourceManager.GetString("str_Soucinitel_prostupu_tepla_nelze_pro1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucinitel_prostupu_tepla1() As String
            Get
                Return ResourceManager.GetString("str_Soucinitel_prostupu_tepla1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Soucinitel_prostupu_tepla2() As String
            Get
                Return ResourceManager.GetString("str_Soucinitel_prostupu_tepla2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Souradnice_osa_smeruje_vzh_ru_to_je() As String
            Get
                Return ResourceManager.GetString("str_Souradnice_osa_smeruje_vzh_ru_to_je", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Stavebni_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Stavebni_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Stavebni_konstrukce1() As String
            Get
                Return ResourceManager.GetString("str_Stavebni_konstrukce1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Stena_fasada() As String
            Get
                Return ResourceManager.GetString("str_Stena_fasada", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Stop() As String
            Get
                Return ResourceManager.GetString("str_Stop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Stredni_tok_vodni_pary_pres_okraj() As String
            Get
                Return ResourceManager.GetString("str_Stredni_tok_vodni_pary_pres_okraj", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Stredni_tok_vodni_pary_pres_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_Stredni_tok_vodni_pary_pres_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Bilance_vlhkosti_pr_behu() As String
            Get
                Return ResourceManager.GetString("str_Tab_Bilance_vlhkosti_pr_behu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Dilci_mnozstvi_zkondenzovane() As String
            Get
                Return ResourceManager.GetString("str_Tab_Dilci_mnozstvi_zkondenzovane", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Dynamicke_tepelne() As String
            Get
                Return ResourceManager.GetString("str_Tab_Dynamicke_tepelne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Podminka_navrhova_pro_vypocet() As String
            Get
                Return ResourceManager.GetString("str_Tab_Podminka_navrhova_pro_vypocet", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Podminka_pro_vypocet_bilance() As String
            Get
                Return ResourceManager.GetString("str_Tab_Podminka_pro_vypocet_bilance", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Podrobny_vypis_vsech_homogennich() As String
            Get
                Return ResourceManager.GetString("str_Tab_Podrobny_vypis_vsech_homogennich", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Podrobny_vypis_vsech_ploch() As String
            Get
                Return ResourceManager.GetString("str_Tab_Podrobny_vypis_vsech_ploch", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Skladba_konstrukce_po_vrstvach() As String
            Get
                Return ResourceManager.GetString("str_Tab_Skladba_konstrukce_po_vrstvach", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tab_Vypis_vysledk_pro_jednotlive() As String
            Get
                Return ResourceManager.GetString("str_Tab_Vypis_vysledk_pro_jednotlive", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tato_uloha_je_jiz_otevrena_jinem_okne() As String
            Get
                Return ResourceManager.GetString("str_Tato_uloha_je_jiz_otevrena_jinem_okne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tato_zmena_je_nevratna_ulohu_je_mozne() As String
            Get
                Return ResourceManager.GetString("str_Tato_zmena_je_nevratna_ulohu_je_mozne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tento_vypocet_neni_mozny() As String
            Get
                Return ResourceManager.GetString("str_Tento_vypocet_neni_mozny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_kapacita_na_vnejsim_povrchu() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_kapacita_na_vnejsim_povrchu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_kapacita_na_vnitrnim_povrchu() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_kapacita_na_vnitrnim_povrchu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky_ve() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky_ve", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky_ve1() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky_ve1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky_ve11() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky_ve11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky_ve2() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky_ve2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky_ve21() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky_ve21", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelna_propustnost_na_metr_delky_ve3() As String
            Get
                Return ResourceManager.GetString("str_Tepelna_propustnost_na_metr_delky_ve3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelne_technicke_posouzeni() As String
            Get
                Return ResourceManager.GetString("str_Tepelne_technicke_posouzeni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tepelny_tok_pres_vnitrni_povrchy() As String
            Get
                Return ResourceManager.GetString("str_Tepelny_tok_pres_vnitrni_povrchy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_teplota() As String
            Get
                Return ResourceManager.GetString("str_teplota", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_teplotni_faktor_konstrukce_je_stejny() As String
            Get
                Return ResourceManager.GetString("str_teplotni_faktor_konstrukce_je_stejny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_faktor_na_vnitrnim_povrchu() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_faktor_na_vnitrnim_povrchu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum_souctu_tep_tok_obema() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum_souctu_tep_tok_obema", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum_souctu_teplotnich_tok() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum_souctu_teplotnich_tok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum_toku_vysekem_mezi() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum_toku_vysekem_mezi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum_toku_vysekem_mezi1() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum_toku_vysekem_mezi1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum_toku_vysekem_tepelnym() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum_toku_vysekem_tepelnym", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum_toku_vysekem_tepelnym1() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum_toku_vysekem_tepelnym1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Teplotni_utlum1() As String
            Get
                Return ResourceManager.GetString("str_Teplotni_utlum1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Title1() As String
            Get
                Return ResourceManager.GetString("str_Title1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Title2() As String
            Get
                Return ResourceManager.GetString("str_Title2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Title3() As String
            Get
                Return ResourceManager.GetString("str_Title3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_TitleRh() As String
            Get
                Return ResourceManager.GetString("str_TitleRh", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tlacitkem_Otacej_otacejte_vyber_po() As String
            Get
                Return ResourceManager.GetString("str_Tlacitkem_Otacej_otacejte_vyber_po", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_tlak_par() As String
            Get
                Return ResourceManager.GetString("str_tlak_par", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_tlak_sytych_par() As String
            Get
                Return ResourceManager.GetString("str_tlak_sytych_par", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_tlak_sytych_par_mezilehle_cary() As String
            Get
                Return ResourceManager.GetString("str_tlak_sytych_par_mezilehle_cary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tloustku_hranicni_podminky_skupiny() As String
            Get
                Return ResourceManager.GetString("str_Tloustku_hranicni_podminky_skupiny", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tloustku_skupiny_ve_smeru_nelze() As String
            Get
                Return ResourceManager.GetString("str_Tloustku_skupiny_ve_smeru_nelze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tloustku_teto_vrstvy_nelze_menit_je() As String
            Get
                Return ResourceManager.GetString("str_Tloustku_teto_vrstvy_nelze_menit_je", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_To_by_nemelo_nastat() As String
            Get
                Return ResourceManager.GetString("str_To_by_nemelo_nastat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tok() As String
            Get
                Return ResourceManager.GetString("str_Tok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Toto_je_jen_predbezny_velmi_hruby() As String
            Get
                Return ResourceManager.GetString("str_Toto_je_jen_predbezny_velmi_hruby", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Toto_okno_nelze_prepocitat() As String
            Get
                Return ResourceManager.GetString("str_Toto_okno_nelze_prepocitat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Toto_okno_nelze_vytisknout() As String
            Get
                Return ResourceManager.GetString("str_Toto_okno_nelze_vytisknout", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Toto_okno_nema_pr_vodce() As String
            Get
                Return ResourceManager.GetString("str_Toto_okno_nema_pr_vodce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Tuto_ulohu_lze_editovat_jen_grafickem() As String
            Get
                Return ResourceManager.GetString("str_Tuto_ulohu_lze_editovat_jen_grafickem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Typ_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Typ_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_typBudovy1() As String
            Get
                Return ResourceManager.GetString("str_typBudovy1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_typBudovy2() As String
            Get
                Return ResourceManager.GetString("str_typBudovy2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_typBudovy3() As String
            Get
                Return ResourceManager.GetString("str_typBudovy3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_typBudovy4() As String
            Get
                Return ResourceManager.GetString("str_typBudovy4", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_typBudovy5() As String
            Get
                Return ResourceManager.GetString("str_typBudovy5", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Uloha() As String
            Get
                Return ResourceManager.GetString("str_Uloha", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Uloha_bude_trvale_odstranena() As String
            Get
                Return ResourceManager.GetString("str_Uloha_bude_trvale_odstranena", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Uloha_byla_ulozena_do_souboru() As String
            Get
                Return ResourceManager.GetString("str_Uloha_byla_ulozena_do_souboru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Uloha_jeste_nebyla_vypoctena_Vypocet() As String
            Get
                Return ResourceManager.GetString("str_Uloha_jeste_nebyla_vypoctena_Vypocet", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ulohu_nelze_nacist() As String
            Get
                Return ResourceManager.GetString("str_Ulohu_nelze_nacist", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ulozeni_se_nezdarilo() As String
            Get
                Return ResourceManager.GetString("str_Ulozeni_se_nezdarilo", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Ulozeni_zmen_se_nezdarilo() As String
            Get
                Return ResourceManager.GetString("str_Ulozeni_zmen_se_nezdarilo", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_umisteni() As String
            Get
                Return ResourceManager.GetString("str_umisteni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Upozorneni_zmena_typu_konstrukce_ma() As String
            Get
                Return ResourceManager.GetString("str_Upozorneni_zmena_typu_konstrukce_ma", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_uvedeno_vcetne_bezpecnostni() As String
            Get
                Return ResourceManager.GetString("str_uvedeno_vcetne_bezpecnostni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Varovani_bode_neni_material() As String
            Get
                Return ResourceManager.GetString("str_Varovani_bode_neni_material", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Varovani_bode_neni_okrajova_podminka() As String
            Get
                Return ResourceManager.GetString("str_Varovani_bode_neni_okrajova_podminka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_venkovni() As String
            Get
                Return ResourceManager.GetString("str_venkovni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Venkovni_prostredi() As String
            Get
                Return ResourceManager.GetString("str_Venkovni_prostredi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_vertikalni() As String
            Get
                Return ResourceManager.GetString("str_vertikalni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vlastnost() As String
            Get
                Return ResourceManager.GetString("str_Vlastnost", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vlhkost_kg() As String
            Get
                Return ResourceManager.GetString("str_Vlhkost_kg", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vlhkost_kg1() As String
            Get
                Return ResourceManager.GetString("str_Vlhkost_kg1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vlhkost_obdobi_kg() As String
            Get
                Return ResourceManager.GetString("str_Vlhkost_obdobi_kg", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vlhkost_obdobi_kg_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Vlhkost_obdobi_kg_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vnejsi_povrch() As String
            Get
                Return ResourceManager.GetString("str_Vnejsi_povrch", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vnejsi_prostredi() As String
            Get
                Return ResourceManager.GetString("str_Vnejsi_prostredi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vnitrni_povrch() As String
            Get
                Return ResourceManager.GetString("str_Vnitrni_povrch", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vnitrni_povrchova_teplota_relativni() As String
            Get
                Return ResourceManager.GetString("str_Vnitrni_povrchova_teplota_relativni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vnitrni_prostredi() As String
            Get
                Return ResourceManager.GetString("str_Vnitrni_prostredi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_vodni_databaze_byla_zalohovana_pod() As String
            Get
                Return ResourceManager.GetString("str_vodni_databaze_byla_zalohovana_pod", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_vodorovne() As String
            Get
                Return ResourceManager.GetString("str_vodorovne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Volba_Vrstvu_uvazovat_jako() As String
            Get
                Return ResourceManager.GetString("str_Volba_Vrstvu_uvazovat_jako", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Volba_Vrstvu_uvazovat_jako1() As String
            Get
                Return ResourceManager.GetString("str_Volba_Vrstvu_uvazovat_jako1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Volba_Vrstvu_uvazovat_jako2() As String
            Get
                Return ResourceManager.GetString("str_Volba_Vrstvu_uvazovat_jako2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Volba_Vrstvu_uvazovat_jako3() As String
            Get
                Return ResourceManager.GetString("str_Volba_Vrstvu_uvazovat_jako3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Volba_Vrstvu_uvazovat_jako4() As String
            Get
                Return ResourceManager.GetString("str_Volba_Vrstvu_uvazovat_jako4", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Volba_Vrstvu_uvazovat_jako5() As String
            Get
                Return ResourceManager.GetString("str_Volba_Vrstvu_uvazovat_jako5", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_vrstva() As String
            Get
                Return ResourceManager.GetString("str_vrstva", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vrstva_bodovymi_tepelnymi_mosty() As String
            Get
                Return ResourceManager.GetString("str_Vrstva_bodovymi_tepelnymi_mosty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vrstva_bodovymi_tepelnymi_mosty1() As String
            Get
                Return ResourceManager.GetString("str_Vrstva_bodovymi_tepelnymi_mosty1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vrstva2() As String
            Get
                Return ResourceManager.GetString("str_Vrstva2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vrstva3() As String
            Get
                Return ResourceManager.GetString("str_Vrstva3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vrstva4() As String
            Get
                Return ResourceManager.GetString("str_Vrstva4", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vrstvu_ktera_obsahuje_vzduchovou() As String
            Get
                Return ResourceManager.GetString("str_Vrstvu_ktera_obsahuje_vzduchovou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_vsechny_soubory() As String
            Get
                Return ResourceManager.GetString("str_vsechny_soubory", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber() As String
            Get
                Return ResourceManager.GetString("str_Vyber", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_cela_uloha_vcetne_hranicnich() As String
            Get
                Return ResourceManager.GetString("str_Vyber_cela_uloha_vcetne_hranicnich", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_homogenni_blok() As String
            Get
                Return ResourceManager.GetString("str_Vyber_homogenni_blok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_hranicni_plocha_bloku() As String
            Get
                Return ResourceManager.GetString("str_Vyber_hranicni_plocha_bloku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_Mysi_vybirate_objekt() As String
            Get
                Return ResourceManager.GetString("str_Vyber_Mysi_vybirate_objekt", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_nehomogenni_blok() As String
            Get
                Return ResourceManager.GetString("str_Vyber_nehomogenni_blok", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_nehomogenniho_bloku() As String
            Get
                Return ResourceManager.GetString("str_Vyber_nehomogenniho_bloku", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Vyber_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_okrajova_podminka() As String
            Get
                Return ResourceManager.GetString("str_Vyber_okrajova_podminka", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_osa_otaceni() As String
            Get
                Return ResourceManager.GetString("str_Vyber_osa_otaceni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyber_osy_otaceni() As String
            Get
                Return ResourceManager.GetString("str_Vyber_osy_otaceni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_material_databaze() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_material_databaze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_material_izolace_databaze() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_material_izolace_databaze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_nebo_vytvorte_zakladni() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_nebo_vytvorte_zakladni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_nejakou_polozku_nabidky_nebo() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_nejakou_polozku_nabidky_nebo", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_smer_toku_tepla() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_smer_toku_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_tuto_moznost_pokud_chcete() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_tuto_moznost_pokud_chcete", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyberte_typ_zeminy() As String
            Get
                Return ResourceManager.GetString("str_Vyberte_typ_zeminy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vybrany_soucinitel_tepelne() As String
            Get
                Return ResourceManager.GetString("str_Vybrany_soucinitel_tepelne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyckejte_na_ukonceni_vypoctu() As String
            Get
                Return ResourceManager.GetString("str_Vyckejte_na_ukonceni_vypoctu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypis_za_obdobi_Ve_smeru_osy_mm_mm() As String
            Get
                Return ResourceManager.GetString("str_Vypis_za_obdobi_Ve_smeru_osy_mm_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypis_za_obdobi_ve_smeru_osy_mm_mm1() As String
            Get
                Return ResourceManager.GetString("str_Vypis_za_obdobi_ve_smeru_osy_mm_mm1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypis_za_obdobi_ve_smeru_osy_mm_mm2() As String
            Get
                Return ResourceManager.GetString("str_Vypis_za_obdobi_ve_smeru_osy_mm_mm2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypln_otvoru() As String
            Get
                Return ResourceManager.GetString("str_Vypln_otvoru", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet() As String
            Get
                Return ResourceManager.GetString("str_Vypocet", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_bilance_vlhkosti_dle_CSN() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_bilance_vlhkosti_dle_CSN", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_bilance_vlhkosti_dle_CSN_EN() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_bilance_vlhkosti_dle_CSN_EN", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_byl_ukoncen() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_byl_ukoncen", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_byl_uspesne_dokoncen_Nyni_se() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_byl_uspesne_dokoncen_Nyni_se", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_fRsi_nelze_provest_protoze() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_fRsi_nelze_provest_protoze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_navrhovych_podminkach_dle() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_navrhovych_podminkach_dle", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_nebyl_dosud_proveden() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_nebyl_dosud_proveden", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_nelze_provest_nebot_rozmery() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_nelze_provest_nebot_rozmery", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_soucinitele_prostupu_tepla() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_soucinitele_prostupu_tepla", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_teto_geometrii_nelze_provest() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_teto_geometrii_nelze_provest", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocet_ze_komplikovanych() As String
            Get
                Return ResourceManager.GetString("str_Vypocet_ze_komplikovanych", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocetni_software_KI_Real_verze() As String
            Get
                Return ResourceManager.GetString("str_Vypocetni_software_KI_Real_verze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypocti() As String
            Get
                Return ResourceManager.GetString("str_Vypocti", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vypoctove_obdobi() As String
            Get
                Return ResourceManager.GetString("str_Vypoctove_obdobi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyse_uvedene_vysledky_jsou_velmi() As String
            Get
                Return ResourceManager.GetString("str_Vyse_uvedene_vysledky_jsou_velmi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyse_uvedene_vysledky_jsou_velmi1() As String
            Get
                Return ResourceManager.GetString("str_Vyse_uvedene_vysledky_jsou_velmi1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyska_rezu_ve_smeru_osy_mm() As String
            Get
                Return ResourceManager.GetString("str_Vyska_rezu_ve_smeru_osy_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyska_ve_smeru_osy_y() As String
            Get
                Return ResourceManager.GetString("str_Vyska_ve_smeru_osy_y", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyska_ve_smeru_osy_y_mm() As String
            Get
                Return ResourceManager.GetString("str_Vyska_ve_smeru_osy_y_mm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyska_vrstvy_ve_smeru_y() As String
            Get
                Return ResourceManager.GetString("str_Vyska_vrstvy_ve_smeru_y", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vysku_hranicni_podminky_skupiny_ve() As String
            Get
                Return ResourceManager.GetString("str_Vysku_hranicni_podminky_skupiny_ve", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vysku_skupiny_ve_smeru_nelze_zmenit() As String
            Get
                Return ResourceManager.GetString("str_Vysku_skupiny_ve_smeru_nelze_zmenit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vyskytl_se_problem_projektu_jsou() As String
            Get
                Return ResourceManager.GetString("str_Vyskytl_se_problem_projektu_jsou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vysledky_vypoctu() As String
            Get
                Return ResourceManager.GetString("str_Vysledky_vypoctu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vysledky_vypoctu1() As String
            Get
                Return ResourceManager.GetString("str_Vysledky_vypoctu1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vzduchova_mezera() As String
            Get
                Return ResourceManager.GetString("str_Vzduchova_mezera", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vzduchova_mezera_hodnotou_ekv() As String
            Get
                Return ResourceManager.GetString("str_Vzduchova_mezera_hodnotou_ekv", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vzduchova_mezera_nevetrana() As String
            Get
                Return ResourceManager.GetString("str_Vzduchova_mezera_nevetrana", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vzduchovou_mezeru_nelze_jako_izolaci() As String
            Get
                Return ResourceManager.GetString("str_Vzduchovou_mezeru_nelze_jako_izolaci", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Vzduchovou_mezeru_nelze_vybrat_jako() As String
            Get
                Return ResourceManager.GetString("str_Vzduchovou_mezeru_nelze_vybrat_jako", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadali_jste_spatne_prihlasovaci() As String
            Get
                Return ResourceManager.GetString("str_Zadali_jste_spatne_prihlasovaci", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadana_hodnota_nem_ze_byt_vyssi_nez() As String
            Get
                Return ResourceManager.GetString("str_Zadana_hodnota_nem_ze_byt_vyssi_nez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_bodovy_cinitel_prostupu() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_bodovy_cinitel_prostupu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_faktor_difuzniho_odporu() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_faktor_difuzniho_odporu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_faktor_difuzniho_odporu_Iz() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_faktor_difuzniho_odporu_Iz", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_faktor_difuzniho_odporu_Kr() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_faktor_difuzniho_odporu_Kr", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_pocet_most() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_pocet_most", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_pocet_most_na() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_pocet_most_na", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_pr_rez_most() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_pr_rez_most", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_roztec_linearnich_most() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_roztec_linearnich_most", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_sirku_linearnich_most() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_sirku_linearnich_most", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_soucinitel_tepelne() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_soucinitel_tepelne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_soucinitel_tepelne_Iz() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_soucinitel_tepelne_Iz", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_soucinitel_tepelne_Kr() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_soucinitel_tepelne_Kr", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_souradnice_dvou() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_souradnice_dvou", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadejte_tloustku_vrstvy() As String
            Get
                Return ResourceManager.GetString("str_Zadejte_tloustku_vrstvy", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zadna_uloha_neni_otevrena() As String
            Get
                Return ResourceManager.GetString("str_Zadna_uloha_neni_otevrena", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_zadni_svisly_rez() As String
            Get
                Return ResourceManager.GetString("str_zadni_svisly_rez", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_ZahajteVypocet() As String
            Get
                Return ResourceManager.GetString("str_ZahajteVypocet", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zaloha_ze_dne() As String
            Get
                Return ResourceManager.GetString("str_Zaloha_ze_dne", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zaloha_ze_dne1() As String
            Get
                Return ResourceManager.GetString("str_Zaloha_ze_dne1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zemina_pod_podlahou_urovni_terenu() As String
            Get
                Return ResourceManager.GetString("str_Zemina_pod_podlahou_urovni_terenu", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zemina_svisle_steny_do_hloubky() As String
            Get
                Return ResourceManager.GetString("str_Zemina_svisle_steny_do_hloubky", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zemina_svisle_steny_hloubce() As String
            Get
                Return ResourceManager.GetString("str_Zemina_svisle_steny_hloubce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zemina_svisle_steny_hloubce1() As String
            Get
                Return ResourceManager.GetString("str_Zemina_svisle_steny_hloubce1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_zete_jej_stahnout_instalovat() As String
            Get
                Return ResourceManager.GetString("str_zete_jej_stahnout_instalovat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zkondenzovane_mnozstvi_vodni_pary() As String
            Get
                Return ResourceManager.GetString("str_Zkondenzovane_mnozstvi_vodni_pary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zkontrolovat_aktualnost_se() As String
            Get
                Return ResourceManager.GetString("str_Zkontrolovat_aktualnost_se", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zmeny_byly_ulozeny_do_databaze() As String
            Get
                Return ResourceManager.GetString("str_Zmeny_byly_ulozeny_do_databaze", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_konstrukce", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_okrajovych_podminek() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_okrajovych_podminek", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_pole_relativni_vlhkosti() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_pole_relativni_vlhkosti", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_pole_teplot() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_pole_teplot", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_pole_vlhkosti() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_pole_vlhkosti", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_slouzi_ke_kontrole() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_slouzi_ke_kontrole", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_slouzi_ke_kontrole_skladby() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_slouzi_ke_kontrole_skladby", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_slouzi_prohlizeni_vysledk() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_slouzi_prohlizeni_vysledk", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_slouzi_prohlizeni_vysledk1() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_slouzi_prohlizeni_vysledk1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazeni_slouzi_prohlizeni_vysledk2() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni_slouzi_prohlizeni_vysledk2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazit_editor() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_editor", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zobrazit_pohled_ctrl() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_pohled_ctrl", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zpracoval() As String
            Get
                Return ResourceManager.GetString("str_Zpracoval", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zpresneny_vypocet_pro_nehomogenni() As String
            Get
                Return ResourceManager.GetString("str_Zpresneny_vypocet_pro_nehomogenni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zvoleny_material_je_folie() As String
            Get
                Return ResourceManager.GetString("str_Zvoleny_material_je_folie", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zvolte_smer_toku_tepla_pres_vnejsi() As String
            Get
                Return ResourceManager.GetString("str_Zvolte_smer_toku_tepla_pres_vnejsi", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str_Zvolte_smer_toku_tepla_pres_vnitrni() As String
            Get
                Return ResourceManager.GetString("str_Zvolte_smer_toku_tepla_pres_vnitrni", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property String15() As String
            Get
                Return ResourceManager.GetString("String15", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property String88() As String
            Get
                Return ResourceManager.GetString("String88", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property strop1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("strop1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property StropIco() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("StropIco", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property strToolTipTitle() As String
            Get
                Return ResourceManager.GetString("strToolTipTitle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property uloha() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("uloha", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property wizard() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("wizard", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
