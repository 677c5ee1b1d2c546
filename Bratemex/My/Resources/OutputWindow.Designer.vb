Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class OutputWindow

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Bratemex.OutputWindow", GetType(OutputWindow).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Na vybranou plochu přilep novou okrajovou podmínku..
        '''</summary>
        Public Shared ReadOnly Property NaVybranouPlochuPrilep() As String
            Get
                Return ResourceManager.GetString("NaVybranouPlochuPrilep", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dočasná guma (d).
        '''</summary>
        Public Shared ReadOnly Property str_Docasna_guma_Delete() As String
            Get
                Return ResourceManager.GetString("str_Docasna_guma_Delete", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dostupné režimy editace lze nalézt v menu Konstrukce..
        '''</summary>
        Public Shared ReadOnly Property str_Dostupne_rezimy_editace_lze_nalezt() As String
            Get
                Return ResourceManager.GetString("str_Dostupne_rezimy_editace_lze_nalezt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dostupné režimy zobrazení lze nalézt v menu Zobrazení..
        '''</summary>
        Public Shared ReadOnly Property str_Dostupne_rezimy_zobrazeni_ze_nalezt() As String
            Get
                Return ResourceManager.GetString("str_Dostupne_rezimy_zobrazeni_ze_nalezt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Editace okrajové podmínky.
        '''</summary>
        Public Shared ReadOnly Property str_Edit_okr_podm() As String
            Get
                Return ResourceManager.GetString("str_Edit_okr_podm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Editace.
        '''</summary>
        Public Shared ReadOnly Property str_Editace() As String
            Get
                Return ResourceManager.GetString("str_Editace", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edituj blok..
        '''</summary>
        Public Shared ReadOnly Property str_Edituj_blok() As String
            Get
                Return ResourceManager.GetString("str_Edituj_blok", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edituj vybranou okrajovou podmínku..
        '''</summary>
        Public Shared ReadOnly Property str_Edituj_vybranou_okrajovou_podminku() As String
            Get
                Return ResourceManager.GetString("str_Edituj_vybranou_okrajovou_podminku", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edituj vybranou okrajovou podmínku.
        '''</summary>
        Public Shared ReadOnly Property str_Edituj_vybranou_okrajovou_podminku1() As String
            Get
                Return ResourceManager.GetString("str_Edituj_vybranou_okrajovou_podminku1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edituj vybraný blok..
        '''</summary>
        Public Shared ReadOnly Property str_Edituj_vybrany_blok() As String
            Get
                Return ResourceManager.GetString("str_Edituj_vybrany_blok", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edituj vybraný blok.
        '''</summary>
        Public Shared ReadOnly Property str_Edituj_vybrany_blok1() As String
            Get
                Return ResourceManager.GetString("str_Edituj_vybrany_blok1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edituj vybraný objekt..
        '''</summary>
        Public Shared ReadOnly Property str_Edituj_vybrany_objekt() As String
            Get
                Return ResourceManager.GetString("str_Edituj_vybrany_objekt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Guma (Ctrl+Delete).
        '''</summary>
        Public Shared ReadOnly Property str_Guma_CTRL_Delete() As String
            Get
                Return ResourceManager.GetString("str_Guma_CTRL_Delete", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Konstrukce.
        '''</summary>
        Public Shared ReadOnly Property str_Konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Konstrukce", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Myš: informace (zobrazí název objektu a jeho stav), stav objektu, mazání, výběr objektu k editaci, otáčení objektu..
        '''</summary>
        Public Shared ReadOnly Property str_Mys_informace_zobrazi_co_je_pod_mysi() As String
            Get
                Return ResourceManager.GetString("str_Mys_informace_zobrazi_co_je_pod_mysi", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Myš: mění polohu kamery okolo vybraného bodu..
        '''</summary>
        Public Shared ReadOnly Property str_Mys_otaceni_kamery_kolem_stredu() As String
            Get
                Return ResourceManager.GetString("str_Mys_otaceni_kamery_kolem_stredu", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Myš: pohyb kamery ( &lt;- | -&gt; )
        '''</summary>
        Public Shared ReadOnly Property str_Mys_pohyb_kamery_pohyb_kamery_rovine() As String
            Get
                Return ResourceManager.GetString("str_Mys_pohyb_kamery_pohyb_kamery_rovine", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Myš: výběr objektu k editaci, pokračování stěn..
        '''</summary>
        Public Shared ReadOnly Property str_Mys_Vyber_objektu_pro_editaci() As String
            Get
                Return ResourceManager.GetString("str_Mys_Vyber_objektu_pro_editaci", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Na vybranou plochu přilep novou okrajovou podmínku..
        '''</summary>
        Public Shared ReadOnly Property str_Na_vybranou_plochu_prilep_novou() As String
            Get
                Return ResourceManager.GetString("str_Na_vybranou_plochu_prilep_novou", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Na vybranou plochu přilep novou okrajovou podmínku.
        '''</summary>
        Public Shared ReadOnly Property str_Na_vybranou_plochu_prilep_novou1() As String
            Get
                Return ResourceManager.GetString("str_Na_vybranou_plochu_prilep_novou1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Na vybranou plochu přilep nový blok..
        '''</summary>
        Public Shared ReadOnly Property str_Na_vybranou_plochu_prilep_novy_blok() As String
            Get
                Return ResourceManager.GetString("str_Na_vybranou_plochu_prilep_novy_blok", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ne.
        '''</summary>
        Public Shared ReadOnly Property str_Ne() As String
            Get
                Return ResourceManager.GetString("str_Ne", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Období.
        '''</summary>
        Public Shared ReadOnly Property str_Obdobi() As String
            Get
                Return ResourceManager.GetString("str_Obdobi", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Obnovit pohled..
        '''</summary>
        Public Shared ReadOnly Property str_Obnovit_pohled() As String
            Get
                Return ResourceManager.GetString("str_Obnovit_pohled", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Obnovit pohled.
        '''</summary>
        Public Shared ReadOnly Property str_Obnovit_pohled1() As String
            Get
                Return ResourceManager.GetString("str_Obnovit_pohled1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Okraj podmínky.
        '''</summary>
        Public Shared ReadOnly Property str_Okraj_podminky() As String
            Get
                Return ResourceManager.GetString("str_Okraj_podminky", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Okrajové podmínky.
        '''</summary>
        Public Shared ReadOnly Property str_Okrajove_podminky() As String
            Get
                Return ResourceManager.GetString("str_Okrajove_podminky", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Otoč blok..
        '''</summary>
        Public Shared ReadOnly Property str_Otoc_blok() As String
            Get
                Return ResourceManager.GetString("str_Otoc_blok", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Otoč vybranou část konstrukce..
        '''</summary>
        Public Shared ReadOnly Property str_Otoc_vybranou_cast_konstrukce() As String
            Get
                Return ResourceManager.GetString("str_Otoc_vybranou_cast_konstrukce", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Otoč vybraný blok..
        '''</summary>
        Public Shared ReadOnly Property str_Otoc_vybrany_blok() As String
            Get
                Return ResourceManager.GetString("str_Otoc_vybrany_blok", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pohyb kamery nahoru/dolů ( ⇑ | ⇓ ).
        '''</summary>
        Public Shared ReadOnly Property str_Pohyb_kamery_nahoru_dol() As String
            Get
                Return ResourceManager.GetString("str_Pohyb_kamery_nahoru_dol", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pohyb kamery po horizontální orbitě okolo centrálního bodu (numerická klávesnice 4,5|m,j) .
        '''</summary>
        Public Shared ReadOnly Property str_Pohyb_kamery_po_horizontalni_orbite() As String
            Get
                Return ResourceManager.GetString("str_Pohyb_kamery_po_horizontalni_orbite", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pohyb kamery po vertikální orbitě okolo centrálního bodu (numerická klávesnice (Ins,Delete|PgUp,PgDown))..
        '''</summary>
        Public Shared ReadOnly Property str_Pohyb_kamery_po_vertikalni_orbite() As String
            Get
                Return ResourceManager.GetString("str_Pohyb_kamery_po_vertikalni_orbite", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pohyb kamery vlevo | vpravo ( ρ | ő ).
        '''</summary>
        Public Shared ReadOnly Property str_Pohyb_kamery_vlevo_vravo() As String
            Get
                Return ResourceManager.GetString("str_Pohyb_kamery_vlevo_vravo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Přidej nový blok na vybranou plochu..
        '''</summary>
        Public Shared ReadOnly Property str_Pridej_novy_blok_na_vybranou_plochu() As String
            Get
                Return ResourceManager.GetString("str_Pridej_novy_blok_na_vybranou_plochu", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Přidej okrajovou podmínku na požadovanou plochu konstrukce pomocí myši.
        '''</summary>
        Public Shared ReadOnly Property str_Pridej_okrajovou_podminku_na() As String
            Get
                Return ResourceManager.GetString("str_Pridej_okrajovou_podminku_na", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Přilep blok.
        '''</summary>
        Public Shared ReadOnly Property str_Prilep_blok() As String
            Get
                Return ResourceManager.GetString("str_Prilep_blok", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Přilep okr. podm..
        '''</summary>
        Public Shared ReadOnly Property str_Prilep_okr_podm() As String
            Get
                Return ResourceManager.GetString("str_Prilep_okr_podm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Režim myši.
        '''</summary>
        Public Shared ReadOnly Property str_Rezim_mysi() As String
            Get
                Return ResourceManager.GetString("str_Rezim_mysi", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to φ.
        '''</summary>
        Public Shared ReadOnly Property str_Rh() As String
            Get
                Return ResourceManager.GetString("str_Rh", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to θ.
        '''</summary>
        Public Shared ReadOnly Property str_Teplota() As String
            Get
                Return ResourceManager.GetString("str_Teplota", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to w.
        '''</summary>
        Public Shared ReadOnly Property str_Vlhkost_kg() As String
            Get
                Return ResourceManager.GetString("str_Vlhkost_kg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Vrátí kameru do základního postavení..
        '''</summary>
        Public Shared ReadOnly Property str_Vrati_kameru_do_zakladniho_postaveni() As String
            Get
                Return ResourceManager.GetString("str_Vrati_kameru_do_zakladniho_postaveni", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Výběr.
        '''</summary>
        Public Shared ReadOnly Property str_Vyber() As String
            Get
                Return ResourceManager.GetString("str_Vyber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Vypočti.
        '''</summary>
        Public Shared ReadOnly Property str_Vypocti() As String
            Get
                Return ResourceManager.GetString("str_Vypocti", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Výpočtovou.
        '''</summary>
        Public Shared ReadOnly Property str_Vypoctovou() As String
            Get
                Return ResourceManager.GetString("str_Vypoctovou", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Výsledky výpočtu.
        '''</summary>
        Public Shared ReadOnly Property str_Vysledky_vypoctu() As String
            Get
                Return ResourceManager.GetString("str_Vysledky_vypoctu", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zahájit nebo ukončit výpočet.
        '''</summary>
        Public Shared ReadOnly Property str_Zahajit_nebo_ukoncit_vypocet() As String
            Get
                Return ResourceManager.GetString("str_Zahajit_nebo_ukoncit_vypocet", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Základní.
        '''</summary>
        Public Shared ReadOnly Property str_Zakladni() As String
            Get
                Return ResourceManager.GetString("str_Zakladni", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Změna zobrazeného období vlevo..
        '''</summary>
        Public Shared ReadOnly Property str_Zmena_zobrazeneho_obdobi_vlevo() As String
            Get
                Return ResourceManager.GetString("str_Zmena_zobrazeneho_obdobi_vlevo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Změna zobrazeného období vpravo..
        '''</summary>
        Public Shared ReadOnly Property str_Zmena_zobrazeneho_obdobi_vpravo() As String
            Get
                Return ResourceManager.GetString("str_Zmena_zobrazeneho_obdobi_vpravo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Znovu (Ctrl+Shift+Z nebo Ctrl+Y).
        '''</summary>
        Public Shared ReadOnly Property str_Znovu_Ctrl_Shift() As String
            Get
                Return ResourceManager.GetString("str_Znovu_Ctrl_Shift", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobraz okno nápovědy (F1)..
        '''</summary>
        Public Shared ReadOnly Property str_Zobraz_napovedu() As String
            Get
                Return ResourceManager.GetString("str_Zobraz_napovedu", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazené období bylo změněno..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazene_obdobi_obdobi_zmente() As String
            Get
                Return ResourceManager.GetString("str_Zobrazene_obdobi_obdobi_zmente", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazení.
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazeni() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazení.
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazeni1() As String
            Get
                Return ResourceManager.GetString("str_Zobrazeni1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazit bloky konstrukcí..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazit_bloky_konstrukci() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_bloky_konstrukci", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazit okrajové podmínky..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazit_okrajove_podminky() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_okrajove_podminky", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazit pole relativní vlhkosti..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazit_pole_relativni_vlhkosti() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_pole_relativni_vlhkosti", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazit pole zkondenzované vlhkosti..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazit_pole_zkondenzovane() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_pole_zkondenzovane", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazit síť..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazit_sit() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_sit", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zobrazit teplotní pole..
        '''</summary>
        Public Shared ReadOnly Property str_Zobrazit_teplotni_pole() As String
            Get
                Return ResourceManager.GetString("str_Zobrazit_teplotni_pole", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zpět (Ctrl).
        '''</summary>
        Public Shared ReadOnly Property str_Zpet_Ctrl() As String
            Get
                Return ResourceManager.GetString("str_Zpet_Ctrl", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
