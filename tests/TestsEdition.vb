''' <summary>
''' L'éditeur de la note (frmEdit), piloté par ses propres procédures.
''' </summary>
Public Class TestsEdition
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own empty current folder for the files it writes.
    ''' </summary>
    Private ReadOnly sDossier As String = Dossier_de_travail()
    ''' <summary>
    ''' The editor is created and shown with each class instance and disposed after the test.
    ''' </summary>
    Private ReadOnly editeur As New frmEdit()

    Public Sub New()
        editeur.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        editeur.Dispose()
    End Sub

    ''' <summary>
    ''' Ouvre le fichier, le modifie, l'enregistre (Enregistrer réécrit le fichier ouvert) et le
    ''' rouvre dans un nouvel éditeur.
    ''' </summary>
    <Theory>
    <InlineData(".txt")>
    <InlineData(".rtf")>
    Sub Enregistrer_puis_ouvrir(ByVal sExtension As String)
        Dim sFichier As String = Path.Combine(sDossier, "note" & sExtension)
        editeur.RichTextBox1.Text = "premier"
        ' The file is first written either as plain text or as RTF by the control, so
        ' ouvrir_recent is exercised on both kinds.
        If sExtension = ".txt" Then File.WriteAllText(sFichier, "premier") Else editeur.RichTextBox1.SaveFile(sFichier)
        editeur.ouvrir_recent(sFichier)
        ' Opening sets the window title to the file name without its folder.
        Assert.Equal("note" & sExtension, editeur.Text)
        editeur.RichTextBox1.Text = "Texte accentué"
        editeur.RichTextBox1.Select(0, 5)
        ' gras bolds the first five selected characters, "Texte".
        editeur.gras()
        ' enregistrer writes back to the opened file in that file's own format.
        editeur.enregistrer()
        ' A second editor reads the file from disk, so it shows what was actually saved rather
        ' than the first editor's content.
        Using relu As New frmEdit()
            relu.Show()
            relu.ouvrir_recent(sFichier)
            ' Le RichTextBox de Mono ajoute une fin de paragraphe en relisant du RTF.
            Assert.Equal("Texte accentué", relu.RichTextBox1.Text.TrimEnd(ChrW(10)))
            ' Position 1 lies inside the word that was made bold.
            relu.RichTextBox1.Select(1, 1)
            ' Le texte brut perd la mise en forme, le RTF la garde.
            Assert.Equal(sExtension = ".rtf", relu.RichTextBox1.SelectionFont.Bold)
        End Using
    End Sub

    <Fact>
    Sub Ouvrir_une_autre_extension_donne_un_message()
        Dim sFichier As String = Path.Combine(sDossier, "note.doc")
        File.WriteAllText(sFichier, "x")
        ' Only .txt and .rtf open; any other extension must give a message and leave the editor
        ' empty.
        Dim vues = Fermer_fenetres(Sub() editeur.ouvrir_recent(sFichier))
        Assert.Contains(vues, Function(v) v.Contains("Ce format de fichier ne peut être ouvert"))
        Assert.Equal("", editeur.RichTextBox1.Text)
    End Sub

    <Fact>
    Sub Nouveau_vide_le_document_et_Enregistrer_passe_par_Enregistrer_sous()
        Dim sFichier As String = Path.Combine(sDossier, "note.txt")
        File.WriteAllText(sFichier, "ancien")
        ' Opening a file first gives the editor a current file, so the test can check that New
        ' forgets it.
        editeur.ouvrir_recent(sFichier)
        editeur.NouveauToolStripButton.PerformClick()
        Assert.Equal("", editeur.RichTextBox1.Text)
        Assert.Equal("Nouveau document", editeur.Text)
        editeur.RichTextBox1.Text = "nouveau"
        ' After New there is no current file, so Enregistrer must show the Save As dialog, whose
        ' title is checked as the program spells it. Closing it unanswered must leave the old file
        ' unchanged.
        Dim vues = Fermer_fenetres(Sub() editeur.EnregistrerToolStripButton.PerformClick())
        Assert.Contains(vues, Function(v) v.StartsWith("Sauvergarder sous..."))
        Assert.Equal("ancien", File.ReadAllText(sFichier))
    End Sub

    <Fact>
    Sub Gras_italique_souligne_barre_s_ajoutent_et_s_enlevent()
        editeur.RichTextBox1.Text = "Bonjour le monde"
        editeur.RichTextBox1.Select(0, 7)
        ' Each button toggles its style on the selection and must then show as checked.
        For Each bouton In {editeur.GrasStripButton, editeur.ItalicStripButton, editeur.soulignerStripButton, editeur.barrerStripButton}
            bouton.PerformClick()
            Assert.True(bouton.Checked)
        Next
        ' The four styles combine on the selection rather than replace one another.
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, editeur.RichTextBox1.SelectionFont.Style)
        ' A second click removes only that button's style, so italic and underline remain.
        editeur.GrasStripButton.PerformClick()
        editeur.barrerStripButton.PerformClick()
        Assert.Equal(FontStyle.Italic Or FontStyle.Underline, editeur.RichTextBox1.SelectionFont.Style)
        Assert.False(editeur.GrasStripButton.Checked)
    End Sub

    <Fact>
    Sub Taille_choisie_ou_tapee()
        editeur.RichTextBox1.Text = "Bonjour le monde"
        editeur.RichTextBox1.Select(0, 7)
        ' Both picking a size from the list and typing one resize the selection.
        editeur.cboTaille.SelectedIndex = editeur.cboTaille.Items.IndexOf("14")
        Assert.Equal(14.0F, editeur.RichTextBox1.SelectionFont.Size)
        editeur.cboTaille.Text = "30"
        Assert.Equal(30.0F, editeur.RichTextBox1.SelectionFont.Size)
        ' Une taille effacée ou qui n'est pas un nombre ne touche pas au document ; le texte qui
        ' n'est pas un nombre reprend la taille affichée.
        editeur.cboTaille.Text = ""
        editeur.cboTaille.Text = "3a"
        Assert.Equal("30", editeur.cboTaille.Text)
        Assert.Equal(30.0F, editeur.RichTextBox1.SelectionFont.Size)
        Assert.Equal("Bonjour le monde", editeur.RichTextBox1.Text)
        ' The font list must include the name of the generic sans-serif family.
        Assert.Contains(FontFamily.GenericSansSerif.Name, editeur.cboFontFamily.Items.Cast(Of String)())
    End Sub

    ''' <summary>
    ''' Alignements ; le RichTextBox de Mono ignore SelectionIndent et SelectionBullet, que
    ''' retrait et puces règlent.
    ''' </summary>
    <Fact>
    Sub Alignement_du_paragraphe()
        editeur.RichTextBox1.Text = "Bonjour"
        editeur.RichTextBox1.Select(0, 3)
        ' Right, centre and left are set in turn from two toolbar buttons and one menu item, and
        ' each is read back from the selection.
        editeur.AlignementdroitToolStripButton.PerformClick()
        Assert.Equal(HorizontalAlignment.Right, editeur.RichTextBox1.SelectionAlignment)
        editeur.centrerToolStripButton1.PerformClick()
        Assert.Equal(HorizontalAlignment.Center, editeur.RichTextBox1.SelectionAlignment)
        editeur.AGaucheToolStripMenuItem.PerformClick()
        Assert.Equal(HorizontalAlignment.Left, editeur.RichTextBox1.SelectionAlignment)
    End Sub

    <Fact>
    Sub Couper_annuler_retablir_copier_coller()
        editeur.RichTextBox1.Text = "Bonjour le monde"
        editeur.RichTextBox1.Select(0, 8)
        ' Cut removes the first eight characters, "Bonjour " with its space.
        editeur.CouperToolStripButton.PerformClick()
        Assert.Equal("le monde", editeur.RichTextBox1.Text)
        ' Undo restores the cut text, and redo then removes it again.
        editeur.AnnulerStripButton.PerformClick()
        Assert.Equal("Bonjour le monde", editeur.RichTextBox1.Text)
        editeur.retablirStripButton.PerformClick()
        Assert.Equal("le monde", editeur.RichTextBox1.Text)
        editeur.RichTextBox1.Select(0, 2)
        editeur.CopierToolStripButton.PerformClick()
        editeur.RichTextBox1.Select(editeur.RichTextBox1.TextLength, 0)
        ' The caret is moved to the end with nothing selected, so the paste appends the copied
        ' "le".
        editeur.CollerToolStripButton.PerformClick()
        ' Le presse-papiers de Mono rend le texte en RTF, fin de paragraphe comprise.
        Assert.Equal("le mondele", editeur.RichTextBox1.Text.TrimEnd(ChrW(10)))
    End Sub

    <Fact>
    Sub Quitter_ferme_l_editeur()
        ' Quitter must dispose the editor, not just hide it.
        editeur.QuitterToolStripMenuItem.PerformClick()
        Assert.True(editeur.IsDisposed)
    End Sub

End Class
