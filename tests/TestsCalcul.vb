''' <summary>
''' Les règles de Calcul_Eclairage et l'écriture RTF de la note.
''' </summary>
Public Class TestsCalcul
    Implements IDisposable

    ''' <summary>
    ''' The initialiser runs once for each test, because xUnit builds a new instance of the class
    ''' for every test case. It creates a new empty folder, makes it the current directory and sets
    ''' the invariant culture, so a note written by Executer lands there and numbers format with a
    ''' point.
    ''' </summary>
    Private ReadOnly sDossier As String = Dossier_de_travail()

    ''' <summary>
    ''' Runs after each test. It disposes any note editors that Executer left open and zeroes the
    ''' module values, because General is shared global state that would otherwise carry over into
    ''' the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Fermer_editeurs()
        General.Mise_a_zero_generale()
    End Sub

    ''' <summary>
    ''' Un local carré de côté a et h1 = 2 donne K = a / 4 ; les réflexions donnent les codes
    ''' 851, 741, 631 et 331, un dans chaque plage.
    ''' </summary>
    <Theory>
    <InlineData(2, 0.8, 0.5, 0.75)>
    <InlineData(2, 0.7, 0.4, 0.7)>
    <InlineData(2, 0.6, 0.3, 0.6)>
    <InlineData(2, 0.3, 0.3, 0.342844)>
    <InlineData(8, 0.8, 0.5, 0.8)>
    <InlineData(8, 0.7, 0.4, 0.7625)>
    <InlineData(8, 0.6, 0.3, 0.6875)>
    <InlineData(8, 0.3, 0.3, 0.405179)>
    <InlineData(16, 0.8, 0.5, 0.9)>
    <InlineData(16, 0.7, 0.4, 0.875)>
    <InlineData(16, 0.6, 0.3, 0.825)>
    <InlineData(16, 0.3, 0.3, 0.498682)>
    <InlineData(24, 0.8, 0.5, 0.95)>
    <InlineData(24, 0.7, 0.4, 0.925)>
    <InlineData(24, 0.6, 0.3, 0.875)>
    <InlineData(24, 0.3, 0.3, 0.529849)>
    Sub Utilance_selon_l_indice_et_les_reflexions(ByVal dCote As Double, ByVal dPlafond As Double, ByVal dMur As Double, ByVal dUtilance As Double)
        ' Projet_exemple fills every input so the calculation has complete data. The lines that
        ' follow then override only the sides, height and reflections that this case varies.
        Projet_exemple()
        General.a = dCote
        General.b = dCote
        General.h1 = 2
        General.Uplaf = dPlafond
        General.Umur = dMur
        Calcul.Calcul_Eclairage()
        ' The expected index is side / 4, checked to five decimals: a side of 8 gives K = 2, and a
        ' side of 24 gives 6.
        Assert.Equal(dCote / 4, General.K, 5)
        Assert.Equal(dUtilance, General.Ut, 5)
    End Sub

    <Fact>
    Sub Rtf_echappe_les_caracteres_et_les_relit()
        ' Generate writes only to the TextWriter given to the constructor, so a StringWriter
        ' collects the whole document in memory.
        Dim oWriter As New StringWriter()
        Dim rtf As New RtfAnsiTextWriter(oWriter, New Font(FontFamily.GenericSansSerif, 12))
        ' The group is left open so that Generate must close it: one brace for the group plus one
        ' for the document gives the "}}" ending.
        rtf.WriteStartGroup()
        ' The input mixes the three characters that WriteString escapes with é, which lies above
        ' ASCII and must become \'e9 through code page 1252.
        rtf.WriteString("a\b{c}é")
        rtf.Generate()
        Dim sRtf As String = oWriter.ToString()
        Assert.Contains("\ansicpg1252", sRtf)
        Assert.Contains("a\\b\{c\}\'e9", sRtf)
        Assert.EndsWith("}}", sRtf)
        ' Loading the RTF back into a RichTextBox shows the escapes round-trip: the control must
        ' display the original string with no added backslashes.
        Using boite As New RichTextBox()
            boite.Rtf = sRtf
            Assert.Equal("a\b{c}é", boite.Text)
        End Using
    End Sub

    <Fact>
    Sub Rtf_mises_en_forme_relues()
        Dim oWriter As New StringWriter()
        ' The font's 12 points become the default \fs24 in the header, and FontSize later
        ' overrides this inside the body.
        Dim rtf As New RtfAnsiTextWriter(oWriter, New Font(FontFamily.GenericSerif, 12))
        rtf.WriteStartGroup()
        rtf.NewParagraph(RtfAnsiTextWriter.Align.Center)
        rtf.Bold = True
        rtf.Underline = True
        ' Written as \fs36, because RTF counts font size in half-points.
        rtf.FontSize = 18
        rtf.WriteString("Titre")
        rtf.NewLine()
        ' Each setter appends its control word at once, so these changes apply from here on, after
        ' the title's \par.
        rtf.Bold = False
        rtf.Underline = False
        rtf.FontSize = 10
        rtf.NewParagraph(RtfAnsiTextWriter.Align.Left)
        rtf.WriteString("Corps")
        rtf.NewLine()
        rtf.Generate()
        Using fen As New Form(), boite As New RichTextBox()
            fen.Controls.Add(boite)
            fen.Show()
            boite.Rtf = oWriter.ToString()
            ' Position 1 is inside "Titre", so the selection reports the title's formatting. The
            ' later Select picks the second letter of "Corps".
            boite.Select(1, 1)
            Assert.True(boite.SelectionFont.Bold AndAlso boite.SelectionFont.Underline)
            Assert.Equal(18.0F, boite.SelectionFont.SizeInPoints)
            Assert.Equal(HorizontalAlignment.Center, boite.SelectionAlignment)
            boite.Select(boite.Text.IndexOf("Corps") + 1, 1)
            Assert.False(boite.SelectionFont.Bold OrElse boite.SelectionFont.Underline)
            Assert.Equal(10.0F, boite.SelectionFont.SizeInPoints)
            Assert.Equal(HorizontalAlignment.Left, boite.SelectionAlignment)
        End Using
    End Sub

End Class
