' Tests of the protocol's styles (Styles.DefineStyles) on a MigraDoc document, rendered to PDF as
' Tisk does: with the program's FontResolver, which must find a face for Arial where Arial is not
' installed (Liberation Sans or DejaVu Sans stands in); and of the period number Tisk reads back from
' ObdobiToString.
Imports System.IO
Imports Bratemex
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering
Imports Xunit

Public Class ProtocolTests

    <Fact>
    Public Sub DefineStyles_GivesTheProtocolsStyles_AndTheDocumentRendersToPdf()
        Dim document As New Document
        Styles.DefineStyles(document)

        Dim s = document.Styles
        Assert.Equal("Arial", s("Normal").Font.Name)
        For Each h In {New With {.Name = "Heading1", .Size = 12.0, .Italic = False},
                       New With {.Name = "Heading2", .Size = 11.0, .Italic = False},
                       New With {.Name = "Heading3", .Size = 10.0, .Italic = False},
                       New With {.Name = "Heading4", .Size = 10.0, .Italic = True}}
            Assert.Equal(h.Size, s(h.Name).Font.Size.Point)
            Assert.True(s(h.Name).Font.Bold, h.Name)
            Assert.Equal(h.Italic, s(h.Name).Font.Italic)
            Assert.True(s(h.Name).ParagraphFormat.KeepWithNext, h.Name)
        Next
        ' The styles Tisk names: derived from Normal, with their own colour, underline and alignment.
        Assert.True(s("BoldText").Font.Bold)
        Assert.Equal(Colors.Red, s("NormalRed").Font.Color)
        Assert.Equal(Underline.Single, s("Vysledek").Font.Underline)
        Assert.Equal(Colors.Red, s("VysledekRed").Font.Color)
        Assert.Equal(Underline.Dotted, s("VysledekRed").Font.Underline)
        Assert.Equal(ParagraphAlignment.Right, s("Cell").ParagraphFormat.Alignment)
        Assert.Equal(Colors.Red, s("CellRed").Font.Color)
        Assert.Equal(Underline.Dotted, s("CellRed").Font.Underline)
        Assert.Equal(Tisk.Modra, s("TextBox").ParagraphFormat.Shading.Color)
        Assert.Equal(Tisk.Modra, s("TOC").Font.Color)
        ' The rest comes from the base style when the document is rendered: Arial from Normal,
        ' VysledekRed's underline from Vysledek, CellRed's right alignment from Cell.
        For Each b In {({"BoldText", "Normal"}), ({"NormalRed", "Normal"}), ({"Vysledek", "Normal"}), ({"VysledekRed", "Vysledek"}),
                       ({"Cell", "Normal"}), ({"CellRed", "Cell"}), ({"TextBox", "Normal"}), ({"TOC", "Normal"})}
            Assert.Equal(b(1), s(b(0)).BaseStyle)
        Next

        Dim section = document.AddSection()
        For Each name In {"Heading1", "Heading2", "Heading3", "Heading4", "Normal", "BoldText", "NormalRed", "Vysledek", "VysledekRed", "TextBox", "TOC"}
            section.AddParagraph("Tepelný odpor λ = 0,035 W/(m·K), µ = 1", name)
        Next
        Dim table = section.AddTable()
        table.AddColumn("4cm")
        table.AddRow().Cells(0).AddParagraph("1,25").Style = "Cell"
        table.AddRow().Cells(0).AddParagraph("0,25").Style = "CellRed"

        If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FontResolver
        Dim renderer As New PdfDocumentRenderer With {.Document = document}
        renderer.RenderDocument()
        Dim pdf = Path.Combine(Path.GetTempPath(), "BratemexProtokol" & Guid.NewGuid().ToString("N") & ".pdf")
        Try
            Assert.Equal(1, renderer.PdfDocument.PageCount)
            renderer.PdfDocument.Save(pdf)
            Dim head = File.ReadAllBytes(pdf).Take(5).ToArray()
            Assert.Equal("%PDF-", System.Text.Encoding.ASCII.GetString(head))
        Finally
            File.Delete(pdf)
        End Try
    End Sub

    <Fact>
    Public Sub ObdobiToString_OfA730540Period_GivesTiskItsNumberBack_InCsAndEn()
        Dim t = Threading.Thread.CurrentThread, c = t.CurrentCulture, ui = t.CurrentUICulture
        Try
            For Each name In {"cs-CZ", "en-US"}
                t.CurrentCulture = New Globalization.CultureInfo(name)
                t.CurrentUICulture = t.CurrentCulture
                ' As Tisk reads the period's number back for the row label and the chart's span.
                Assert.Equal(3, CInt(MyMath.ExtractNumbers(Blocks3D.CommonFunctions.ObdobiToString(Blocks3D.enObdobi.obdobi3)).Replace(".", "")))
            Next
        Finally
            t.CurrentCulture = c
            t.CurrentUICulture = ui
        End Try
    End Sub
End Class
