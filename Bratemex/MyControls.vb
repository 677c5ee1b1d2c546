Imports System.ComponentModel
Imports System.Globalization

Namespace MyControls

    ''' <summary>Wizard texts of a control (set by the designer).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class WizardInfo
        Public Property Title As String = ""
        Public Property Text As String = ""
        Public Property Image As Image
    End Class

    ''' <summary>Label and units of the value for printing (set by the designer).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class PrintInfo
        Public Property Text As String = ""
        Public Property Jednotky As String = ""
    End Class

    ''' <summary>
    ''' Number entry rules shared by TextBox and ComboBox.
    ''' </summary>
    Friend Module EntryRules
        ''' <summary>
        ''' Lets through control keys, digits, the minus sign and, for decimal kinds, the decimal
        ''' separator. For decimal numbers both dot and comma are written as the current culture's
        ''' separator; for numberDotOnly only the dot is the separator.
        ''' </summary>
        Friend Sub FiltrujCislo(ByVal e As KeyPressEventArgs, ByVal desetinne As Boolean, ByVal jenTecka As Boolean)
            If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c Then Exit Sub
            If desetinne AndAlso (e.KeyChar = "."c OrElse e.KeyChar = ","c) Then
                If jenTecka Then
                    e.Handled = e.KeyChar <> "."c
                Else
                    e.KeyChar = CarkaToDot(e.KeyChar)(0)
                End If
                Exit Sub
            End If
            e.Handled = True
        End Sub

        ''' <summary>
        ''' The text as a Double (dot and comma both count as the decimal separator). What cannot be
        ''' read is NaN; with convertNaNToZero NaN is returned as 0.
        ''' </summary>
        Friend Function NaCislo(ByVal text As String, ByVal convertNaNToZero As Boolean) As Double
            Dim d As Double
            Dim t As String = CarkaToDot(text.Trim())
            If Not Double.TryParse(t, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then d = Double.NaN
            If convertNaNToZero AndAlso Double.IsNaN(d) Then d = 0
            Return d
        End Function
    End Module

    ''' <summary>
    ''' TextBox with a kind of entered value. When disabled (Enabled = False) it stays reachable but
    ''' read-only, and answers a key press with the message KeyPressMessageIfNotEnabled.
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

        ''' <summary>The value: a Double for the number kinds, otherwise the text.</summary>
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
    ''' ComboBox with a kind of entered value. Key maps a key (e.g. an enum name) to the displayed
    ''' text, Values holds an item's value under its displayed text. When disabled it stays
    ''' reachable but cannot be changed, and answers a key press or click with a message.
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

        ''' <summary>An item for DataSource: DisplayMember "TextToDisplay", ValueMember "Value".</summary>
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
        ''' <summary>An empty text gives zero in GetText.</summary>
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

        ''' <summary>The selected item's value from Values (keyed by the item's text); Nothing without a selection.</summary>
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

        ''' <summary>The value: a Double for the number kinds, otherwise the text.</summary>
        Public Function GetText() As Object
            If Not JeCislo Then Return Me.Text
            If ConvertEmptyValue AndAlso Me.Text.Trim() = "" Then Return 0.0
            Return NaCislo(Me.Text, ConvertNaNToZero)
        End Function

        Private Sub Zprava()
            If KeyPressMessageIfNotEnabled <> "" Then Services.mbox(KeyPressMessageIfNotEnabled)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' Arrows, Delete etc. would change the value even when disabled; Tab, Enter and Esc pass.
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

    ''' <summary>Tree node with the item's values (Values) and keys (Key).</summary>
    Public Class TreeNode
        Inherits System.Windows.Forms.TreeNode

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>The node's name is its text, so that Nodes(name) finds it.</summary>
        Public Sub New(ByVal text As String)
            MyBase.New(text)
            Me.Name = text
        End Sub

        Public Property Values As New Collection
        Public Property Key As New Dictionary(Of String, String)
    End Class

    ''' <summary>TreeView whose selected node is a MyControls.TreeNode.</summary>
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
