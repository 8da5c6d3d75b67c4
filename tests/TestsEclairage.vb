''' <summary>
''' Les travaux de la fenêtre principale : démarrage, Projet, Executer, fichiers projet, ?.
''' </summary>
Public Class TestsEclairage
    Implements IDisposable

    ''' <summary>
    ''' A fresh working folder per test, so the Executer test can count the files it finds there.
    ''' </summary>
    Private ReadOnly sDossier As String = Dossier_de_travail()

    ''' <summary>
    ''' Closes note editors left open by Executer and resets General, which every form in these
    ''' tests reads and writes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Fermer_editeurs()
        General.Mise_a_zero_generale()
    End Sub

    <Fact>
    Sub Demarrage_fenetre_maximisee_avec_ses_menus()
        Using fen As New FrmEclairage()
            ' Sans gestionnaire de fenêtres, X ne maximise pas : l'état demandé se lit avant Show.
            Assert.Equal(FormWindowState.Maximized, fen.WindowState)
            fen.Show()
            Assert.Equal("Eclairage", fen.Text)
            ' The top menu must hold exactly these four items, in this order.
            Assert.Equal({"Fichier", "Projet", "Executer", "?"}, fen.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Sub Projet_OK_enregistre_les_valeurs_et_Annuler_les_garde()
        Using fen As New FrmEclairage()
            fen.Show()
            ' Projet opens frmProjet as an MDI child of the main window; Single fails if none or
            ' more than one is open.
            fen.mnuProjet.PerformClick()
            Dim projet As frmProjet = fen.MdiChildren.OfType(Of frmProjet)().Single()
            Assert.Equal("Caractéristique du projet", projet.Text)
            projet.TextNom.Text = "Salle"
            projet.Texta.Text = "10"
            projet.Textb.Text = "5"
            ' Decimal values use the point because Dossier_de_travail made the invariant culture
            ' current.
            projet.Texth1.Text = "2.5"
            projet.Textd.Text = "1.25"
            projet.Textpl.Text = "0.7"
            projet.Textmur.Text = "0.5"
            projet.Textplutil.Text = "0.1"
            projet.Textflux.Text = "3000"
            projet.Textnb.Text = "2"
            projet.Textrend.Text = "0.8"
            projet.TextEcl.Text = "300"
            ' OK copies the boxes into the General fields, and two of them are read back here.
            projet.btnOK.PerformClick()
            Assert.Equal(2.5, General.h1)
            Assert.Equal(3000, General.Flux)

            ' Reopening shows the stored values formatted again: doubles get two decimals (10
            ' becomes "10.00", 0.7 becomes "0.70"), while the integers nb and Ecl stay plain.
            fen.mnuProjet.PerformClick()
            projet = fen.MdiChildren.OfType(Of frmProjet)().Single()
            Assert.Equal({"Salle", "10.00", "2.50", "0.70", "1.25", "2", "0.80", "300"}, _
                         {projet.TextNom.Text, projet.Texta.Text, projet.Texth1.Text, projet.Textpl.Text, projet.Textd.Text, projet.Textnb.Text, projet.Textrend.Text, projet.TextEcl.Text})
            ' Cancel must leave General untouched, so the new side of 20 is dropped and a stays
            ' 10.
            projet.Texta.Text = "20"
            projet.btnAnnuler.PerformClick()
            Assert.Equal(10.0, General.a)
        End Using
    End Sub

    <Fact>
    Sub Projet_zone_vide_donne_le_message_de_format()
        Using projet As New frmProjet()
            projet.Show()
            projet.Texta.Text = "10"
            ' Only a is filled, so the empty boxes make OK fail with the format message.
            ' Fermer_fenetres closes that message box and returns what it showed.
            Dim vues = Fermer_fenetres(Sub() projet.btnOK.PerformClick())
            Assert.Contains(vues, Function(v) v.Contains("Le format des données entrées n'est pas valide"))
            ' Rien n'est enregistré et la fenêtre reste ouverte pour corriger la zone.
            Assert.Equal(0.0, General.a)
            Assert.False(projet.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub Projet_valeurs_nulles_affichees_et_relues()
        ' Zero integers must display as "0" rather than blank, and OK must accept them: no message
        ' appears and the form closes.
        Projet_exemple()
        General.nb = 0
        General.Flux = 0
        General.Ecl = 0
        Using projet As New frmProjet()
            projet.Show()
            Assert.Equal({"0", "0", "0"}, {projet.Textnb.Text, projet.Textflux.Text, projet.TextEcl.Text})
            Dim vues = Fermer_fenetres(Sub() projet.btnOK.PerformClick())
            Assert.Empty(vues)
            Assert.True(projet.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub Filtre_des_touches_des_zones_numeriques()
        Using boite As New TextBox()
            ' The caret is after "12" with nothing selected, so the whole text counts when the
            ' filter looks for an existing separator.
            boite.Text = "12"
            boite.SelectionStart = 2
            Dim refusee = Function(c As Char)
                              Dim e As New KeyPressEventArgs(c)
                              General.Gestion_Keypress(e, boite)
                              Return e.Handled
                          End Function
            Assert.False(refusee("5"c))
            Assert.False(refusee(ChrW(Keys.Back)))
            ' The point is accepted here only because the invariant culture is current; the filter
            ' compares against the current culture's separator.
            Assert.False(refusee("."c))
            Assert.True(refusee("a"c))
            boite.Text = "1.2"
            boite.SelectionStart = 3
            ' "1.2" already holds a separator, so a second point is refused.
            Assert.True(refusee("."c))
            ' Le séparateur sélectionné sera remplacé par la frappe.
            boite.SelectAll()
            Assert.False(refusee("."c))
        End Using
    End Sub

    <Fact>
    Sub Executer_ecrit_la_note_et_l_ouvre_dans_l_editeur()
        Using fen As New FrmEclairage()
            ' Sans projet, le calcul échoue sur un message, sans note.
            Dim vues = Fermer_fenetres(Sub() fen.mnuExecuter.PerformClick())
            Assert.Contains(vues, Function(v) v.Contains("Impossible d'exécuter le calcul"))
            ' A failed run must leave the working folder empty.
            Assert.Empty(Directory.GetFiles(sDossier))
            Projet_exemple()
            ' With the example project, Executer writes one note named Eclairage_*.rtf into the
            ' current folder. It opens the note in an frmEdit that outlives the main form, which
            ' is why the lookups come after End Using.
            fen.mnuExecuter.PerformClick()
        End Using
        Assert.Single(Directory.GetFiles(sDossier, "Eclairage_*.rtf"))
        Dim note As frmEdit = Application.OpenForms.OfType(Of frmEdit)().Single()
        Dim texte As String = note.RichTextBox1.Text
        ' The rounded results expected for the example project, including its index, utilance,
        ' number of luminaires and average illuminance.
        For Each attendu In {"intérieur", "Indice du local : 1.33", "Utilance du local : 0.77", "installation): 0.61", "Nombre total de luminaires : 6", "353.3 lux"}
            Assert.Contains(attendu, texte)
        Next
        ' The first character belongs to the title, which must be bold, underlined, 18 points and
        ' centred.
        note.RichTextBox1.Select(0, 1)
        Dim police As Font = note.RichTextBox1.SelectionFont
        Assert.True(police.Bold AndAlso police.Underline)
        Assert.Equal(18.0F, police.SizeInPoints)
        Assert.Equal(HorizontalAlignment.Center, note.RichTextBox1.SelectionAlignment)
    End Sub

    <Fact>
    Sub Projet_enregistre_puis_relu()
        Projet_exemple()
        General.l_strFileName = Path.Combine(sDossier, "projet.txt")
        Lecture.Ecriture_Fichier()
        General.Mise_a_zero_generale()
        ' The path is set again because Mise_a_zero_generale also clears l_strFileName.
        General.l_strFileName = Path.Combine(sDossier, "projet.txt")
        Dim bOK As Boolean
        Lecture.Lecture_fichier(bOK)
        Assert.True(bOK)
        ' CStr of each value read back must equal the written text, so doubles round-trip exactly
        ' with a point and integers carry no decimals.
        Assert.Equal({"Bureau", "10", "5", "2.5", "1.25", "0.7", "0.5", "0.1", "2", "3000", "0.8", "300"}, _
                     New Object() {General.local, General.a, General.b, General.h1, General.d, General.Uplaf, General.Umur, General.Uplanutile, General.nb, General.Flux, General.rend, General.Ecl}.Select(Function(v) CStr(v)).ToArray())
    End Sub

    <Theory>
    <InlineData("lettre", "Bureau|1a|5|2.5|1.25|0.7|0.5|0.1|2|3000|0.8|300")>
    <InlineData("tronque", "Bureau|10|5|2.5")>
    <InlineData("absent", Nothing)>
    Sub Projet_illisible_donne_un_message(ByVal sCas As String, ByVal sContenu As String)
        ' Three failures are covered: a letter makes Parse throw, a four-line file fails the
        ' twelve-line check, and a missing file makes ReadAllLines throw. Each must show the read
        ' message.
        General.l_strFileName = Path.Combine(sDossier, sCas & ".txt")
        ' Lines are joined with a bare line feed, which ReadAllLines also splits on.
        If sContenu IsNot Nothing Then File.WriteAllText(General.l_strFileName, sContenu.Replace("|", vbLf))
        ' bOK starts True, so the assertion proves that Lecture_fichier sets it to False itself.
        Dim bOK As Boolean = True
        Dim vues = Fermer_fenetres(Sub() Lecture.Lecture_fichier(bOK))
        Assert.False(bOK)
        Assert.Contains(vues, Function(v) v.Contains("Impossible de lire le projet"))
    End Sub

    <Fact>
    Sub Annuler_les_dialogues_de_projet_ne_change_rien()
        Projet_exemple()
        Dim sFichier As String = Path.Combine(sDossier, "deja.txt")
        Using fen As New FrmEclairage()
            fen.Show()
            ' Fermer_fenetres closes the open dialog without an answer, which counts as cancel, so
            ' the title and the loaded values must not change.
            Fermer_fenetres(Sub() fen.mnuOuvrirUnProjet.PerformClick())
            Assert.Equal("Eclairage", fen.Text)
            Assert.Equal(10.0, General.a)
            ' Un nom déjà choisi reste dans le dialogue : l'annuler ne doit pas réécrire ce fichier.
            fen.SaveFileDialog1.FileName = sFichier
            Fermer_fenetres(Sub() fen.EnregistrerLeProjetSousToolStripMenuItem.PerformClick())
            Assert.False(File.Exists(sFichier))
        End Using
    End Sub

    <Fact>
    Sub A_propos_de_affiche_nom_et_version()
        Using fen As New FrmEclairage()
            ' The about window must show the program name, its version and its years;
            ' Fermer_fenetres records its title and label texts.
            Dim vues = Fermer_fenetres(Sub() fen.mnuAProposDe.PerformClick())
            Assert.Contains(vues, Function(v) v.Contains("A propos de Eclairage") AndAlso v.Contains("Eclairage") AndAlso v.Contains("version 1.1") AndAlso v.Contains("2006 - 2015"))
        End Using
    End Sub

    ''' <summary>
    ''' Quitter et la case de fermeture posent la question ; sans Oui le programme reste.
    ''' </summary>
    <Fact>
    Sub Quitter_sans_Oui_garde_le_programme()
        Using fen As New FrmEclairage()
            fen.Show()
            ' Both the menu and the close box ask the question. Each is closed without an answer,
            ' which keeps the program running, so two questions are counted and the form stays
            ' visible.
            Dim vues = Fermer_fenetres(Sub()
                                           fen.mnuQuitter.PerformClick()
                                           fen.Close()
                                       End Sub)
            Assert.Equal(2, vues.Where(Function(v) v.Contains("Voulez-vous quitter l'application ?")).Count())
            Assert.True(fen.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Quitter répondu Oui, dans un processus à part (Programme_Quitter) : un Excel déjà ouvert et
    ''' une autre instance, qui porte le nom du programme, continuent de tourner.
    ''' </summary>
    <Theory>
    <InlineData("EXCEL")>
    <InlineData("Eclairage.Tests")>
    Sub Quitter_Oui_laisse_les_autres_processus(ByVal sNom As String)
        ' Copying /bin/sleep under the given name yields a process with that name that runs for 60
        ' seconds.
        Dim sAutre As String = Path.Combine(sDossier, sNom)
        File.Copy("/bin/sleep", sAutre)
        Using autre As Diagnostics.Process = Diagnostics.Process.Start(sAutre, "60")
            ' Runs the test assembly itself under mono. Its Main is Programme_Quitter, which
            ' answers Yes to Quitter, and WaitForExit requires it to end within 30 seconds.
            Using programme As Diagnostics.Process = Diagnostics.Process.Start("mono", New Uri(Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath)
                Assert.True(programme.WaitForExit(30000))
            End Using
            ' The other process must still be running, so Quitter ended only its own process. Kill
            ' then stops the sleeper.
            Assert.False(autre.HasExited)
            autre.Kill()
        End Using
    End Sub

    <Fact>
    Sub Aide_sans_lecteur_donne_le_message()
        Using fen As New FrmEclairage()
            ' With no help viewer available, the Aide menu must report a message rather than
            ' throw.
            Dim vues = Fermer_fenetres(Sub() fen.mnuAide.PerformClick())
            Assert.Contains(vues, Function(v) v.Contains("Impossible d'afficher l'Aide"))
        End Using
    End Sub

End Class
