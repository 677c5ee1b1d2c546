Imports System.ComponentModel
Imports System.Globalization

Namespace MyControls

    ''' <summary>Texty průvodce k ovládacímu prvku (nastavuje návrhář).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class WizardInfo
        Public Property Title As String = ""
        Public Property Text As String = ""
        Public Property Image As Image
    End Class

    ''' <summary>Popis a jednotky hodnoty pro tisk (nastavuje návrhář).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class PrintInfo
        Public Property Text As String = ""
        Public Property Jednotky As String = ""
    End Class

    ''' <summary>
    ''' Společná pravidla zadávání čísel pro TextBox a ComboBox.
    ''' </summary>
    Friend Module EntryRules
        ''' <summary>
        ''' Propustí řídicí znaky a číslice, znaménko mínus a podle druhu i desetinný oddělovač.
        ''' U desetinných čísel se tečka i čárka zapíše jako oddělovač aktuální kultury, u
        ''' numberDotOnly je oddělovačem jen tečka.
        ''' </summary>
        Friend Sub FiltrujCislo(ByVal e As KeyPressEventArgs, ByVal desetinne As Boolean, ByVal jenTecka As Boolean)
            If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c Then Exit Sub
            If desetinne AndAlso (e.KeyChar = "."c OrElse e.KeyChar = ","c) Then
                If jenTecka Then
                    e.Handled = e.KeyChar <> "."c
                Else
                    Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                    If sep.Length = 1 Then e.KeyChar = sep(0)
                End If
                Exit Sub
            End If
            e.Handled = True
        End Sub

        ''' <summary>
        ''' Text jako Double (tečka i čárka platí za desetinný oddělovač). Co nejde přečíst, je NaN;
        ''' s convertNaNToZero se NaN vrací jako 0.
        ''' </summary>
        Friend Function NaCislo(ByVal text As String, ByVal convertNaNToZero As Boolean) As Double
            Dim d As Double
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim t As String = text.Trim().Replace(".", sep).Replace(",", sep)
            If Not Double.TryParse(t, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then d = Double.NaN
            If convertNaNToZero AndAlso Double.IsNaN(d) Then d = 0
            Return d
        End Function
    End Module

    ''' <summary>
    ''' TextBox s druhem zadávané hodnoty. Zakázaný (Enabled = False) zůstává přístupný, jen je
    ''' pouze pro čtení, a na stisk klávesy odpoví zprávou KeyPressMessageIfNotEnabled.
    ''' </summary>
    Public Class TextBox
        Inherits System.Windows.Forms.TextBox

        Public Enum enEntryType
            NotSet
            [String]
            [ReadOnly]
            IntegerNumber
            DecimalNumber
            RealNumber
            [Double]
            Num
            number
            NumberValue
            numberDotOnly
        End Enum

        Private _entryType As enEntryType = enEntryType.NotSet
        Private _enabled As Boolean = True

        <DefaultValue(GetType(enEntryType), "NotSet")>
        Public Property EntryType As enEntryType
            Get
                Return _entryType
            End Get
            Set(ByVal value As enEntryType)
                _entryType = value
                MyBase.ReadOnly = Not _enabled OrElse _entryType = enEntryType.ReadOnly
            End Set
        End Property

        <DefaultValue(False)>
        Public Property ConvertNaNToZero As Boolean
        <DefaultValue("")>
        Public Property KeyPressMessageIfNotEnabled As String = ""
        Public Property Wizard As New WizardInfo
        Public Property Print As New PrintInfo

        <DefaultValue(True)>
        Public Shadows Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                MyBase.ReadOnly = Not _enabled OrElse _entryType = enEntryType.ReadOnly
            End Set
        End Property

        Private ReadOnly Property JeCislo As Boolean
            Get
                Return _entryType <> enEntryType.NotSet AndAlso _entryType <> enEntryType.String AndAlso _entryType <> enEntryType.ReadOnly
            End Get
        End Property

        ''' <summary>Hodnota: u číselných druhů Double, jinak text.</summary>
        Public Function GetText() As Object
            If Not JeCislo Then Return Me.Text
            Return NaCislo(Me.Text, ConvertNaNToZero)
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If MyBase.ReadOnly AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
                If KeyPressMessageIfNotEnabled <> "" Then Services.mbox(KeyPressMessageIfNotEnabled)
            ElseIf JeCislo Then
                FiltrujCislo(e, _entryType <> enEntryType.IntegerNumber, _entryType = enEntryType.numberDotOnly)
            End If
            If Not e.Handled Then MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>
    ''' ComboBox s druhem zadávané hodnoty. Key převádí klíč (např. jméno enumu) na zobrazený
    ''' text, Values drží hodnotu položky pod jejím zobrazeným textem. Zakázaný zůstává
    ''' přístupný, ale nedá se měnit a na stisk klávesy či klik odpoví zprávou.
    ''' </summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox

        Public Enum enEntryType
            text
            Hodnota
            [Integer]
            IntegerNumber
            DecimalNumber
        End Enum

        ''' <summary>Položka pro DataSource: DisplayMember "TextToDisplay", ValueMember "Value".</summary>
        Public Class comboTextValuePairs
            Public Sub New(ByVal textToDisplay As String, ByVal value As Object)
                Me.TextToDisplay = textToDisplay
                Me.Value = value
            End Sub
            Public Property TextToDisplay As String
            Public Property Value As Object
            Public Overrides Function ToString() As String
                Return TextToDisplay
            End Function
        End Class

        Private _key As New Dictionary(Of String, String)
        Private _values As New Collection
        Private _enabled As Boolean = True

        <DefaultValue(GetType(enEntryType), "text")>
        Public Property EntryType As enEntryType = enEntryType.text
        <DefaultValue(False)>
        Public Property ConvertNaNToZero As Boolean
        ''' <summary>Prázdný text dává v GetText nulu.</summary>
        <DefaultValue(False)>
        Public Property ConvertEmptyValue As Boolean
        <DefaultValue("")>
        Public Property KeyPressMessageIfNotEnabled As String = ""
        Public Property Wizard As New WizardInfo
        Public Property Print As New PrintInfo

        Public Property Key As Dictionary(Of String, String)
            Get
                Return _key
            End Get
            Set(ByVal value As Dictionary(Of String, String))
                _key = If(value, New Dictionary(Of String, String))
            End Set
        End Property

        Public Property Values As Collection
            Get
                Return _values
            End Get
            Set(ByVal value As Collection)
                _values = If(value, New Collection)
            End Set
        End Property

        ''' <summary>Hodnota vybrané položky z Values (klíčem je text položky); Nothing bez výběru.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property SelectedValues As Object
            Get
                If Me.SelectedItem Is Nothing Then Return Nothing
                Return _values(CStr(Me.SelectedItem))
            End Get
        End Property

        <DefaultValue(True)>
        Public Shadows Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                Me.BackColor = If(value, SystemColors.Window, SystemColors.Control)
            End Set
        End Property

        Private ReadOnly Property JeCislo As Boolean
            Get
                Return EntryType <> enEntryType.text
            End Get
        End Property

        ''' <summary>Hodnota: u číselných druhů Double, jinak text.</summary>
        Public Function GetText() As Object
            If Not JeCislo Then Return Me.Text
            If ConvertEmptyValue AndAlso Me.Text.Trim() = "" Then Return 0.0
            Return NaCislo(Me.Text, ConvertNaNToZero)
        End Function

        Private Sub Zprava()
            If KeyPressMessageIfNotEnabled <> "" Then Services.mbox(KeyPressMessageIfNotEnabled)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' Šipky, Delete apod. by měnily hodnotu i u zakázaného prvku; Tab, Enter a Esc projdou.
            If Not _enabled AndAlso e.KeyCode <> Keys.Tab AndAlso e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Escape Then
                e.Handled = True
                e.SuppressKeyPress = True
                Zprava()
                Exit Sub
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not _enabled Then
                e.Handled = True
            ElseIf EntryType = enEntryType.Integer OrElse EntryType = enEntryType.IntegerNumber Then
                FiltrujCislo(e, False, False)
            ElseIf JeCislo Then
                FiltrujCislo(e, True, False)
            End If
            If Not e.Handled Then MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_LBUTTONDOWN As Integer = &H201, WM_LBUTTONDBLCLK As Integer = &H203, WM_MOUSEWHEEL As Integer = &H20A
            If Not _enabled AndAlso (m.Msg = WM_LBUTTONDOWN OrElse m.Msg = WM_LBUTTONDBLCLK OrElse m.Msg = WM_MOUSEWHEEL) Then
                If m.Msg = WM_LBUTTONDOWN Then Me.Focus() : Zprava()
                Exit Sub
            End If
            MyBase.WndProc(m)
        End Sub
    End Class

    ''' <summary>Uzel stromu s hodnotami (Values) a klíči (Key) položky.</summary>
    Public Class TreeNode
        Inherits System.Windows.Forms.TreeNode

        ''' <summary>Jméno uzlu je jeho text, aby šel uzel najít v Nodes(jméno).</summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal text As String)
            MyBase.New(text)
            Me.Name = text
        End Sub

        Public Property Values As New Collection
        Public Property Key As New Dictionary(Of String, String)
    End Class

    ''' <summary>TreeView, jehož vybraný uzel je MyControls.TreeNode.</summary>
    Public Class TreeView
        Inherits System.Windows.Forms.TreeView

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property MySelectedNode As TreeNode
            Get
                Return TryCast(Me.SelectedNode, TreeNode)
            End Get
        End Property
    End Class

End Namespace
