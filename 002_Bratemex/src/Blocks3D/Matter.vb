''' <summary>
''' Materialove vlastnosti bloku: lambda [W/(mK)], mju [-], hustota [kg/m3], cp [J/(kgK)],
''' R [m2K/W] a Sd [m] folii a naterů, emisivity povrchu vzduchove mezery a barva v 3D zobrazeni.
''' </summary>
<Serializable()> _
Public Structure Matter
    Public Name As String
    ''' <summary>ID materialu z databaze; "Folie..." pro folie a natery, nazev enTypVrstvy pro vzduchove mezery.</summary>
    Public ID As String
    Public lambda As Double
    Public mju As Double
    Public hustota As Double
    Public cp As Double
    Public R As Double
    Public Sd As Double
    Public emisivity1 As Double
    Public emisivity2 As Double
    Public color As System.Windows.Media.Color

    ''' <summary>
    ''' Argument se nepouziva (Structure nemuze mit vlastni konstruktor bez parametru).
    ''' Nastavi obvyklou emisivitu stavebnich povrchu 0.9, kterou databaze nedodava.
    ''' </summary>
    Public Sub New(ByVal blbost As Object)
        emisivity1 = 0.9
        emisivity2 = 0.9
    End Sub
End Structure
