Imports MigraDoc
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering


Public Class Styles
    Public Shared Sub DefineStyles(ByVal document As Document)
        ' Get the predefined style Normal.
        Dim style As Style = document.Styles("Normal")
        ' Because all styles are derived from Normal, the next line changes the 
        ' font of the whole document. Or, more exactly, it changes the font of
        ' all styles and paragraphs that do not redefine the font.
        style.Font.Name = "Arial"

        ' Set on Normal, so every derived style keeps its paragraphs on one page unless that style
        ' overrides it.
        style.ParagraphFormat.KeepTogether = True
        ' Body text is not chained to the next paragraph; the headings below turn this on so they
        ' never end a page alone.
        style.ParagraphFormat.KeepWithNext = False
        style.ParagraphFormat.WidowControl = True


        ' Heading1 to Heading9 are predefined styles with an outline level. An outline level
        ' other than OutlineLevel.BodyText automatically creates the outline (or bookmarks) 
        ' in PDF.

        style = document.Styles("Heading1")
        style.Font.Size = 12
        style.Font.Bold = True
        style.Font.Color = Colors.Black
        style.ParagraphFormat.PageBreakBefore = False
        style.ParagraphFormat.SpaceBefore = 0
        style.ParagraphFormat.SpaceAfter = 16
        style.ParagraphFormat.KeepWithNext = True

        style = document.Styles("Heading2")
        style.Font.Size = 11
        style.Font.Bold = True
        style.ParagraphFormat.PageBreakBefore = False
        style.ParagraphFormat.SpaceBefore = 8
        style.ParagraphFormat.SpaceAfter = 7
        style.ParagraphFormat.KeepWithNext = True

        style = document.Styles("Heading3")
        style.Font.Size = 10
        style.Font.Bold = True
        style.Font.Italic = False
        style.ParagraphFormat.SpaceBefore = 7
        style.ParagraphFormat.SpaceAfter = 6
        style.ParagraphFormat.KeepWithNext = True

        style = document.Styles("Heading4")
        style.Font.Size = 10
        style.Font.Bold = True
        style.Font.Italic = True
        style.ParagraphFormat.SpaceBefore = 5
        style.ParagraphFormat.SpaceAfter = 4
        style.ParagraphFormat.KeepTogether = True
        style.ParagraphFormat.KeepWithNext = True


        style = document.Styles("Header")
        ' A right tab at 16cm pushes header text after a tab flush against that position.
        style.ParagraphFormat.AddTabStop("16cm", TabAlignment.Right)

        style = document.Styles("Footer")
        style.ParagraphFormat.AddTabStop("8cm", TabAlignment.Center)

        ' Predefined styles can be copied and customized or used as a base for a new style.
        style = document.Styles.AddStyle("BoldText", "Normal")
        style.ParagraphFormat.Alignment = ParagraphAlignment.Left
        style.Font.Bold = True

        ' Create a new style called TextBox based on style Normal
        style = document.Styles.AddStyle("TextBox", "Normal")
        style.ParagraphFormat.Alignment = ParagraphAlignment.Justify  'Zarovnaný 
        ' A plain number here is read as points, the same unit as the 3pt distance below.
        style.ParagraphFormat.Borders.Width = 2.5
        style.ParagraphFormat.Borders.Distance = "3pt"
        ' TextBox shading and TOC text share Tisk.Modra, so changing it changes both.
        style.ParagraphFormat.Shading.Color = Tisk.Modra

        ' Create a new style called TOC based on style Normal
        style = document.Styles.AddStyle("TOC", "Normal")
        ' Page numbers align at 16cm and dots fill the gap before them.
        style.ParagraphFormat.AddTabStop("16cm", TabAlignment.Decimal, TabLeader.Dots)
        style.ParagraphFormat.Font.Color = Tisk.Modra

        ' Create a new style NormalRed based on style Normal
        style = document.Styles.AddStyle("NormalRed", "Normal")
        style.ParagraphFormat.Font.Color = Colors.Red

        style = document.Styles.AddStyle("Vysledek", "Normal")
        style.ParagraphFormat.Font.Underline = Underline.Single
        ' Vysledek must be added first; this style inherits its underline and then replaces it
        ' with a dotted one.
        style = document.Styles.AddStyle("VysledekRed", "Vysledek")
        style.ParagraphFormat.Font.Color = Colors.Red
        style.ParagraphFormat.Font.Underline = Underline.Dotted

        style = document.Styles.AddStyle("Cell", "Normal")
        style.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        ' Cell must be added first; CellRed keeps its right alignment.
        style = document.Styles.AddStyle("CellRed", "Cell")
        style.ParagraphFormat.Font.Color = Colors.Red
        style.ParagraphFormat.Font.Underline = Underline.Dotted

    End Sub
End Class
