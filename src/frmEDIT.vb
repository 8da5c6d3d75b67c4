' Runs a rich-text editor form around RichTextBox1: each menu item and tool strip button forwards
' to one public routine that opens, saves, prints, edits or formats the text. Formatting goes
' through the shared oStyle_selection in a fixed order: recuperer_style_selection copies the
' selection's font and colours into it, a toggle, combo box or dialog changes it,
' recreer_style_selection builds a new Font from it and applies it, and mettre_a_jour_barre_outil
' mirrors it back onto the combo boxes and check buttons. The current file is tracked by
' schemin_fichier, and its extension decides between plain-text and RTF reading and writing.
' Printing and preview hand page ranges to the control through EM_FORMATRANGE, carrying
' m_nFirstCharOnPage and ipage from page to page.
Imports System.Runtime.InteropServices

Public Partial Class frmEdit
    ' traitement ===============================
    Dim snom_fichier As System.IO.DirectoryInfo
    ''' <summary>
    ''' Full path of the current document; an empty string means the text has no file yet, and
    ''' enregistrer then goes through enregistrer_sous instead.
    ''' </summary>
    Dim schemin_fichier As String
    Dim document_modifie As Boolean
    ''' <summary>
    ''' Scratch style shared by the formatting routines: it holds whatever recuperer_style_selection
    ''' last read, so a routine must read before it changes and applies, or it would apply a style
    ''' taken from an earlier selection.
    ''' </summary>
    Dim oStyle_selection As Style_selection
    ''' <summary>
    ''' Last font name and size pushed onto the toolbar by mettre_a_jour_barre_outil;
    ''' cboTaille_TextChanged puts sTailleselectionnee back into the box when the typed text is not
    ''' a number.
    ''' </summary>
    Dim sFontselectionnee As Object
    Dim sTailleselectionnee As Object
    Dim Tailleselectionnee_toolstrip As Object
    Dim strDocTitre As String
    Public Event ExitApplication As EventHandler

    Private Sub frmEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Created first, so the SelectionChanged and combo handlers that fill and read it find an
        ' instance.
        oStyle_selection = New Style_selection()
        'Utilisé pour la numérotation de page pour l'impression sur imprimante
        ipage = 1
        document_modifie = False
        schemin_fichier = ""
        initialiser_menu_fichiers_recents()
        ' Fills cboFontFamily with the installed families; mettre_a_jour_barre_outil looks names
        ' up in that list, so it has to be filled before the toolbar is refreshed.
        initialiser_a_partir_options()
        ' Under Mono the items that the first layout put in the overflow keep stale positions
        ' until the tool strip is laid out again.
        ToolStrip1.PerformLayout()
    End Sub


    Public Sub Affichage_frmEdit(ByVal fichier As String)
        ' The form is shown before the load: a RichTextBox whose window is created after LoadFile
        ' loses the loaded formatting under Mono. On a load failure the form stays visible.
        Me.Visible = True
        Try
            ' The RichText stream type makes LoadFile reject a file that is not RTF.
            ' schemin_fichier and the title are left unchanged here, so a later Enregistrer on
            ' this text goes through enregistrer_sous.
            RichTextBox1.LoadFile(fichier, RichTextBoxStreamType.RichText)
        Catch exc As Exception
            Dim message As String = "Problème d'affichage" & vbCrLf & "Exception: " & exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    ''' <summary>
    ''' The menu and tool strip handlers below only forward to the shared routines, so each menu
    ''' item and its matching button run the same code.
    ''' </summary>
    Private Sub OuvrirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OuvrirToolStripMenuItem.Click

        ouvrir()

    End Sub

    Private Sub EnregistrerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnregistrerToolStripMenuItem.Click

        enregistrer()

    End Sub

    Private Sub EnregistrersousToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnregistrersousToolStripMenuItem.Click

        enregistrer_sous()

    End Sub

    Private Sub AperçuavantimpressionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AperçuavantimpressionToolStripMenuItem.Click

        apercu_avant_impression()

    End Sub

    Private Sub ImprimerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimerToolStripMenuItem.Click

        imprimer()

    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles QuitterToolStripMenuItem.Click

        quitter()

    End Sub


    Private Sub AnnulerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnnulerToolStripMenuItem.Click

        annuler()

    End Sub

    Private Sub RétablirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RétablirToolStripMenuItem.Click

        retablir()

    End Sub

    Private Sub CouperToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CouperToolStripMenuItem.Click

        couper()

    End Sub

    Private Sub CopierToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopierToolStripMenuItem.Click

        copier()

    End Sub

    Private Sub CollerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CollerToolStripMenuItem.Click

        coller()

    End Sub

    Private Sub ImageToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImageToolStripMenuItem1.Click

        inserer_image()

    End Sub

    Private Sub PoliceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PoliceToolStripMenuItem.Click

        police()

    End Sub

    Private Sub AGaucheToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AGaucheToolStripMenuItem.Click

        aligner_gauche()

    End Sub

    Private Sub AuCentreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AuCentreToolStripMenuItem.Click

        aligner_centre()

    End Sub

    Private Sub ÀDroiteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ÀDroiteToolStripMenuItem.Click

        aligner_droite()

    End Sub

    Private Sub StyleDePuceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StyleDePuceToolStripMenuItem.Click

        mettre_puces()

    End Sub


    Private Sub NouveauToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NouveauToolStripButton.Click

        nouveau()

    End Sub

    Private Sub OuvrirToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OuvrirToolStripButton.Click

        ouvrir()

    End Sub

    Private Sub EnregistrerToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnregistrerToolStripButton.Click

        enregistrer()

    End Sub

    Private Sub CouperToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CouperToolStripButton.Click

        couper()

    End Sub

    Private Sub CopierToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopierToolStripButton.Click

        copier()

    End Sub

    Private Sub CollerToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CollerToolStripButton.Click

        coller()

    End Sub

    Private Sub AnnulerStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnnulerStripButton.Click

        annuler()

    End Sub

    Private Sub retablirStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles retablirStripButton.Click

        retablir()

    End Sub

    Private Sub GrasStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GrasStripButton.Click

        gras()

    End Sub

    Private Sub ItalicStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ItalicStripButton.Click

        italic()

    End Sub

    Private Sub soulignerStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles soulignerStripButton.Click

        souligner()

    End Sub

    Private Sub barrerStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles barrerStripButton.Click

        barrer()

    End Sub

    ''' <summary>
    ''' Non-empty, non-numeric text is taken as a family name: the selection style is read, its
    ''' family replaced and the style reapplied. Any other text just reapplies the style read from
    ''' the selection. A name that is not an installed family makes the FontFamily constructor throw
    ''' before the style is touched, and the empty catch leaves the selection as it was.
    ''' </summary>
    Private Sub cboFontFamily_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFontFamily.SelectedIndexChanged
        Dim sfamille As FontFamily
        Try
            If cboFontFamily.Text <> "" And Not IsNumeric(cboFontFamily.Text) Then

                recuperer_style_selection()
                sfamille = New FontFamily(cboFontFamily.Text)
                ' Kept so the combo and the stored choice agree; mettre_a_jour_barre_outil later
                ' overwrites it with the family name actually applied.
                sFontselectionnee = cboFontFamily.Items.Item(cboFontFamily.SelectedIndex)
                oStyle_selection.police = sfamille
                recreer_style_selection()
                mettre_a_jour_barre_outil()
                ' Returns keyboard focus to the text, so typing continues in the document after a
                ' pick from the combo.
                RichTextBox1.Focus()
            Else
                recuperer_style_selection()
                recreer_style_selection()
                mettre_a_jour_barre_outil()
                RichTextBox1.Focus()

            End If
        Catch exc As Exception

        End Try
    End Sub

    Private Sub policeStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles policeStripButton.Click
        police()
    End Sub

    Private Sub cboTaille_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTaille.SelectedIndexChanged
        Try
            recuperer_style_selection()
            ' The picked item goes through CInt, so the applied size is a whole number of points.
            oStyle_selection.taille = CInt(cboTaille.Items.Item(cboTaille.SelectedIndex))
            recreer_style_selection()
            mettre_a_jour_barre_outil()
            RichTextBox1.Focus()
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Typed size text reaches CInt only when it is non-empty and numeric. Otherwise nothing is
    ''' applied, and text that is not a number goes back to the size shown before it; the document
    ''' is left alone.
    ''' </summary>
    Private Sub cboTaille_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTaille.TextChanged
        Try
            If cboTaille.Text = "" Or Not IsNumeric(cboTaille.Text) Then
                ' Restoring the text raises TextChanged once more, now with a number, which
                ' reapplies the previous size.
                If cboTaille.Text <> "" Then cboTaille.Text = CStr(sTailleselectionnee)
                Return
            End If
            recuperer_style_selection()
            ' Each keystroke that leaves a number is applied at once: typing 1 then 4 applies 1
            ' point, then 14.
            oStyle_selection.taille = CInt(cboTaille.Text)
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception
        End Try
    End Sub

    Private Sub couleurtexteStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles couleurtexteStripButton.Click

        couleur_texte()

    End Sub


    Private Sub couleurfondToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles couleurfondToolStripButton.Click

        couleur_arriereplan_texte()

    End Sub

    Private Sub retraitStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles retraitStripButton.Click
        indenter()
    End Sub

    Private Sub retirerretraitStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles retirerretraitStripButton.Click
        deindenter()
    End Sub

    Private Sub AlignementGaucheToolstripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AlignementGaucheToolstripButton.Click

        aligner_gauche()


    End Sub

    Private Sub centrerToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles centrerToolStripButton1.Click

        aligner_centre()


    End Sub

    Private Sub AlignementdroitToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AlignementdroitToolStripButton.Click

        aligner_droite()


    End Sub

    Private Sub pucesStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pucesStripButton.Click

        mettre_puces()


    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        Dim lien As Uri = Nothing
        ' Only text that parses as an absolute URI with a scheme accepted by est_lien_web is
        ' handed to Process.Start, which opens it through the shell; relative text, file: and
        ' other schemes are ignored.
        If Uri.TryCreate(e.LinkText, UriKind.Absolute, lien) AndAlso est_lien_web(lien) Then
            Process.Start(lien.AbsoluteUri)
        End If
    End Sub

    Private Function est_lien_web(ByVal lien As Uri) As Boolean
        ' Uri.Scheme comes back in lower case, so a link written with an upper-case scheme still
        ' matches the Uri constants.
        Dim schema As String = lien.Scheme
        Return schema = Uri.UriSchemeHttp OrElse schema = Uri.UriSchemeHttps OrElse _
               schema = Uri.UriSchemeFtp OrElse schema = Uri.UriSchemeMailto OrElse _
               schema = Uri.UriSchemeNews OrElse schema = Uri.UriSchemeNntp
    End Function
    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBox1.SelectionChanged

        ' Every caret move or selection change rereads the selection style and refreshes the
        ' toolbar, so the combo boxes and check buttons follow the text under the caret.
        recuperer_style_selection()
        mettre_a_jour_barre_outil()

    End Sub

    Public Sub initialiser_a_partir_options()
        ' Errors are swallowed and leave whatever families were added before the failure.
        Try
            'ToolStripCombox
            'Font Family
            Dim i As Integer


            ' Clearing first keeps a second call from listing every family twice.
            If cboFontFamily.Items.Count > 0 Then
                cboFontFamily.Items.Clear()
            End If
            For i = 0 To FontFamily.Families.Length - 1
                cboFontFamily.Items.Add(FontFamily.Families(i).Name)
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Walks the control tree recursively and sets RenderMode through TypeDescriptor on each
    ''' control that exposes a property of that name, so tool strips and menu strips are reached
    ''' without a type test; controls without the property are skipped, but their children are still
    ''' visited.
    ''' </summary>
    Private Sub SetRenderer(ByVal ctl As Control, ByVal renderMode As ToolStripRenderMode)
        For Each ctl2 As Control In ctl.Controls
            Dim pd As System.ComponentModel.PropertyDescriptor
            pd = System.ComponentModel.TypeDescriptor.GetProperties(ctl2) _
                                                                    ("RenderMode")
            If pd IsNot Nothing Then
                pd.SetValue(ctl2, renderMode)
            End If
            If ctl.Controls.Count > 0 Then
                SetRenderer(ctl2, renderMode)
            End If
        Next
    End Sub

    Public Sub initialiser_menu_fichiers_recents()

    End Sub

    ''' <summary>
    ''' Opens a path given directly, with the same extension rules as ouvrir: '.txt' is read as
    ''' plain text into Text, '.rtf' is loaded as RTF, anything else only shows a message. The
    ''' comparison is exact, so 'notes.TXT' falls into the message branch. Errors are rethrown to
    ''' the caller rather than shown here.
    ''' </summary>
    Public Sub ouvrir_recent(ByRef setting_recu As String)
        Try
            If My.Computer.FileSystem.FileExists(setting_recu) Then
                snom_fichier = New System.IO.DirectoryInfo(setting_recu)
                If snom_fichier.Extension = ".txt" Then


                    RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(setting_recu)
                    document_modifie = False
                    schemin_fichier = setting_recu
                    ' The window title becomes the file name alone, without its folder.
                    Me.Text = snom_fichier.Name
                ElseIf snom_fichier.Extension = ".rtf" Then
                    ' The one-argument LoadFile expects RTF and throws for a file that is not,
                    ' which reaches the catch and goes back to the caller.
                    RichTextBox1.LoadFile(setting_recu)
                    schemin_fichier = setting_recu
                    document_modifie = False

                    Me.Text = snom_fichier.Name
                Else
                    MessageBox.Show("Ce format de fichier ne peut être ouvert, désolé", "Attention ...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("le fichier spécifié n'existe pas ou a été supprimé, il ne peut être ouvert, désolé", "Attention...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch exc As Exception
            Throw exc
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick a file and loads it by extension. The filter offers .doc and all files,
    ''' but only .txt and .rtf are loaded; any other pick shows a message and leaves the current
    ''' text in place. A failure inside is rethrown to the outer catch, which shows its message and
    ''' stack trace instead of letting it escape.
    ''' </summary>
    Public Sub ouvrir()
        Dim FichierToOpen As OpenFileDialog = New OpenFileDialog

        Try
            With FichierToOpen
                .CheckFileExists = True
                .CheckPathExists = True
                .DereferenceLinks = True
                .Filter = "Document texte (*.txt)|*.txt|Document au format RTF (*.rtf)|*.rtf|Word pour Windows (*.doc)|*.doc|Tous les documents (*.*)|*.*"
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = False
                .ShowReadOnly = False
                .ReadOnlyChecked = False
                .Title = "Choisir un fichier à ouvrir..."
                .ValidateNames = True
                If .ShowDialog() = DialogResult.OK Then
                    Try
                        ' CheckFileExists already makes the dialog refuse missing files; if the
                        ' file vanishes between the dialog closing and this test, nothing happens.
                        If My.Computer.FileSystem.FileExists(FichierToOpen.FileName) = True Then
                            snom_fichier = New System.IO.DirectoryInfo(FichierToOpen.FileName)
                            If snom_fichier.Extension = ".txt" Then


                                RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(.FileName)
                                document_modifie = False
                                schemin_fichier = FichierToOpen.FileName
                                Me.Text = snom_fichier.Name
                            ElseIf snom_fichier.Extension = ".rtf" Then
                                RichTextBox1.LoadFile(FichierToOpen.FileName)
                                schemin_fichier = FichierToOpen.FileName
                                document_modifie = False
                                Me.Text = snom_fichier.Name
                            Else
                                MessageBox.Show("Ce format de fichier ne peut être ouvert, désolé", "Attention ...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


                            End If
                        End If

                    Catch exc As Exception
                        Throw (exc)
                    End Try
                End If
            End With

        Catch exc As Exception
            Dim message As String = exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Nouveau document vide, sans fichier : Enregistrer passera par Enregistrer sous
    ''' </summary>
    Public Sub nouveau()
        Try
            ' Together with the empty path below, the form is back to the state of a new document,
            ' and the next Enregistrer asks for a file name.
            RichTextBox1.Clear()
            schemin_fichier = ""
            document_modifie = False
            Me.Text = "Nouveau document"
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves back to schemin_fichier in the format its extension names: '.txt' writes only the
    ''' plain Text, so formatting, bullets and images are not kept, while '.rtf' writes the full
    ''' RTF. A file that was deleted is not recreated; the user is told to use Save as. Write
    ''' failures show a message box, and other exceptions are rethrown to the caller.
    ''' </summary>
    Public Sub enregistrer()
        If schemin_fichier <> "" Then

            Try
                If My.Computer.FileSystem.FileExists(schemin_fichier) Then
                    snom_fichier = New System.IO.DirectoryInfo(schemin_fichier)

                    Select Case snom_fichier.Extension

                        Case ".txt"
                            Try
                                ' The False argument overwrites the file instead of appending to
                                ' it.
                                My.Computer.FileSystem.WriteAllText(schemin_fichier, RichTextBox1.Text, False)
                                'fichier enregistré en mode texte 
                                document_modifie = False
                                ' Title and flag change only after the write succeeded, so a
                                ' failed save leaves them as they were.
                                Text = snom_fichier.Name
                            Catch exc As Exception
                                Dim message As String = exc.Message & exc.StackTrace
                                MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)

                            End Try
                        Case ".rtf"
                            Try
                                RichTextBox1.SaveFile(schemin_fichier)
                                'fichier enregistré en mode RTF
                                document_modifie = False
                                Text = snom_fichier.Name
                            Catch exc As Exception
                                Dim message As String = exc.Message & exc.StackTrace
                                MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)

                            End Try
                        Case Else
                            MessageBox.Show("format Word non reconnu")

                    End Select
                Else
                    MessageBox.Show("le fichier n'existe pas ou a été supprimé, sélectionner Enregistrer sous pour resauvegarder le fichier")
                End If
            Catch exc As Exception
                Throw exc
            End Try
        Else
            ' Pas de fichier enregistré ->  appeler enregistrer sous
            enregistrer_sous()


        End If
    End Sub

    ''' <summary>
    ''' Asks for a target path, writes the text there by the chosen extension, then makes that path
    ''' the current document. With AddExtension, a name typed without extension gets the one of the
    ''' selected filter, e.g. 'rapport' under the RTF filter becomes 'rapport.rtf'. A name ending in
    ''' any other extension is refused with a message and nothing is written.
    ''' </summary>
    Public Sub enregistrer_sous()
        Dim cSaveFileDialog As SaveFileDialog = New SaveFileDialog
        Dim titre_document As String = ""


        Try
            With cSaveFileDialog
                .AddExtension = True
                .CheckPathExists = True
                .CreatePrompt = False
                .OverwritePrompt = True
                .ValidateNames = True
                .CheckFileExists = False
                ' The later value is the one in effect, so the dialog does not check the folder; a
                ' missing folder makes the write throw into the message box of its case.
                .CheckPathExists = False
                .DereferenceLinks = True
                .Filter = "Document texte (*.txt)|*.txt|Document au format RTF (*.rtf)|*.rtf|Tous les documents (*.*)|*.*"
                .RestoreDirectory = False
                .ShowHelp = False
                .Title = "Sauvergarder sous..."
                .ValidateNames = True

                If .ShowDialog() = DialogResult.OK Then

                    Try

                        snom_fichier = New System.IO.DirectoryInfo(cSaveFileDialog.FileName)
                        Select Case snom_fichier.Extension
                            Case ".txt"
                                Try
                                    My.Computer.FileSystem.WriteAllText(.FileName, RichTextBox1.Text, False)
                                    ' The path is taken over only after a successful write, so a
                                    ' failed Save as keeps the previous document path.
                                    schemin_fichier = cSaveFileDialog.FileName
                                    Text = snom_fichier.Name
                                    document_modifie = False
                                Catch exc As Exception
                                    Dim message As String = exc.Message & exc.StackTrace
                                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                                End Try
                            Case ".rtf"
                                Try
                                    RichTextBox1.SaveFile(cSaveFileDialog.FileName)
                                    schemin_fichier = cSaveFileDialog.FileName
                                    Text = snom_fichier.Name
                                    document_modifie = False
                                Catch exc As Exception
                                    Dim message As String = exc.Message & exc.StackTrace
                                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                                End Try
                            Case Else
                                MessageBox.Show("format Word non reconnu", "Attention ...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Select

                    Catch exc As Exception
                        Throw exc
                    End Try

                End If
            End With

        Catch exc As Exception
            Dim message As String = exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    
    Public Sub quitter()
        ' Dispose closes the window and releases its controls, so nothing on this form may be used
        ' afterwards.
        Dispose()
        Finalize()


    End Sub

    ''' <summary>
    ''' Copies the selection's font and colours into oStyle_selection. When the selection spans
    ''' several fonts, SelectionFont is Nothing, reading its family throws, and the empty catch
    ''' keeps every value from the previous read, colours included; a toggle that follows then works
    ''' from that older style.
    ''' </summary>
    Public Sub recuperer_style_selection()

        Dim os As Font
        Try
            os = RichTextBox1.SelectionFont
            oStyle_selection.police = os.FontFamily
            oStyle_selection.taille = os.Size
            oStyle_selection.gras = os.Bold
            oStyle_selection.italic = os.Italic
            oStyle_selection.souligne = os.Underline
            oStyle_selection.barre = os.Strikeout
            oStyle_selection.couleur = RichTextBox1.SelectionColor
            oStyle_selection.couleur_fond = RichTextBox1.SelectionBackColor


        Catch exc As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds a Font from oStyle_selection and applies it, with both colours, to the selection,
    ''' or to the text typed next when nothing is selected. If the Font cannot be built, the
    ''' exception is swallowed before anything is assigned, so neither font nor colours change.
    ''' </summary>
    Public Sub recreer_style_selection()
        Dim nouvelle_police As Font
        Dim fs As System.Drawing.FontStyle
        Try
            'déterminer les styles
            If oStyle_selection.gras = True Then
                ' fs starts at FontStyle.Regular (0) and each flag is a separate bit added at most
                ' once, so the sum equals an Or: bold and underline give 1 + 4 = 5.
                fs = FontStyle.Bold
            End If

            If oStyle_selection.italic = True Then
                fs = fs + FontStyle.Italic
            End If

            If oStyle_selection.souligne = True Then
                fs = fs + FontStyle.Underline
            End If

            If oStyle_selection.barre = True Then
                fs = fs + FontStyle.Strikeout
            End If

            nouvelle_police = New Font(oStyle_selection.police, oStyle_selection.taille, fs)
            RichTextBox1.SelectionFont = nouvelle_police
            RichTextBox1.SelectionBackColor = oStyle_selection.couleur_fond
            RichTextBox1.SelectionColor = oStyle_selection.couleur

        Catch exc As Exception
        End Try


    End Sub
    Public Sub mettre_a_jour_barre_outil()

        Dim RetourTaille As Integer
        Dim Retour As Integer

        ' Three independent Try blocks, so a failure while updating the font combo still lets the
        ' size combo and the check buttons update.
        Try
            'Font Family
            sFontselectionnee = oStyle_selection.police.Name
            ' FindString returns the first item that starts with the name, ignoring case; a name
            ' not in the list leaves the combo as it was. Setting SelectedIndex raises
            ' cboFontFamily_SelectedIndexChanged when the index changes, which rereads, reapplies
            ' and calls this routine again; that second pass selects the same index, so no further
            ' event fires.
            Retour = cboFontFamily.FindString(sFontselectionnee.ToString)
            If Retour = -1 Then
            Else
                cboFontFamily.SelectedIndex = Retour
            End If
        Catch exc As Exception
        End Try

        Try
            ' Font Size
            sTailleselectionnee = oStyle_selection.taille
            ' The size is matched as text against the start of each item. A match sets
            ' SelectedIndex, which raises cboTaille_SelectedIndexChanged; no match writes the
            ' value into Text, which raises cboTaille_TextChanged and applies that text through
            ' CInt.
            RetourTaille = cboTaille.FindString(sTailleselectionnee.ToString)
            If RetourTaille <> -1 Then
                cboTaille.SelectedIndex = RetourTaille
            Else
                cboTaille.Text = oStyle_selection.taille.ToString

            End If
        Catch exc As Exception
        End Try


        Try
            ' Update each tool strip buttons Checked/Unchecked state

            If oStyle_selection.gras = True Then
                ' Each check button mirrors one flag of the style just read, so after a caret move
                ' the buttons show the attributes of the text there.
                GrasStripButton.Checked = True
            Else
                GrasStripButton.Checked = False
            End If

            If oStyle_selection.italic = True Then
                ItalicStripButton.Checked = True
            Else
                ItalicStripButton.Checked = False
            End If

            If oStyle_selection.souligne = True Then
                soulignerStripButton.Checked = True
            Else
                soulignerStripButton.Checked = False
            End If

            If oStyle_selection.barre = True Then
                barrerStripButton.Checked = True
            Else
                barrerStripButton.Checked = False
            End If
        Catch exc As Exception
        End Try

    End Sub
    Public Sub annuler()
        Try
            RichTextBox1.Undo()
        Catch exc As Exception

        End Try

    End Sub

    Public Sub retablir()
        Try
            RichTextBox1.Redo()
        Catch exc As Exception

        End Try

    End Sub

    Public Sub couper()
        Try
            ' Cut runs only with a non-empty selection, so Cut with nothing selected leaves the
            ' clipboard as it was.
            If RichTextBox1.SelectionLength > 0 Then
                RichTextBox1.Cut()
            End If
        Catch exc As Exception

        End Try
    End Sub

    Public Sub copier()
        Try
            RichTextBox1.Copy()
        Catch exc As Exception

        End Try

    End Sub

    Public Sub coller()
        Try
            RichTextBox1.Paste()
        Catch exc As Exception

        End Try
    End Sub

    Public Sub selectionner_tout()
        Try
            RichTextBox1.SelectAll()
        Catch exc As Exception

        End Try


    End Sub

    Public Sub gras()
        ' Change the "Bold" property of the selected text
        ' The "Bold" property applies to the font of the selected text,
        ' so the style of the selection is read, toggled and rebuilt.

        Try
            recuperer_style_selection()

            ' The flip works on the value read just above, then the rebuilt font carries the other
            ' attributes over unchanged.
            If oStyle_selection.gras = True Then
                oStyle_selection.gras = False
            Else
                oStyle_selection.gras = True
            End If

            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception

        End Try

    End Sub

    Public Sub italic()
        Try
            ' Same read, flip, apply and refresh sequence as gras, on the italic flag.
            recuperer_style_selection()

            If oStyle_selection.italic = True Then
                oStyle_selection.italic = False
            Else
                oStyle_selection.italic = True
            End If
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception

        End Try

    End Sub
    Public Sub souligner()
        Try
            ' Same sequence as gras, on the underline flag.
            recuperer_style_selection()

            If oStyle_selection.souligne = True Then
                oStyle_selection.souligne = False
            Else
                oStyle_selection.souligne = True
            End If
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception

        End Try

    End Sub

    Public Sub barrer()
        Try
            ' Same sequence as gras, on the strikeout flag.
            recuperer_style_selection()

            If oStyle_selection.barre = True Then
                oStyle_selection.barre = False
            Else
                oStyle_selection.barre = True
            End If
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception

        End Try

    End Sub
    Public Sub police()
        Try
            recuperer_style_selection()
            ' changer_police replaces the style only when its dialog returns OK; on Cancel the
            ' style read from the selection is applied back unchanged.
            changer_police()
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills oStyle_selection from the font dialog: family, four style flags, size and colour. The
    ''' dialog limits sizes to 8 through 48 points. Nothing is applied here; police does that
    ''' through recreer_style_selection.
    ''' </summary>
    Public Sub changer_police()
        Dim dialog As New FontDialog
        Try
            With dialog
                .ShowColor = True
                .ShowApply = True
                .ShowEffects = True
                .ShowHelp = False
                .AllowScriptChange = True
                .AllowSimulations = True
                .AllowVectorFonts = True
                .AllowVerticalFonts = False
                .FixedPitchOnly = False
                .FontMustExist = True
                .MaxSize = 48
                .MinSize = 8


                If .ShowDialog() = DialogResult.OK Then
                    oStyle_selection.police = .Font.FontFamily
                    oStyle_selection.gras = .Font.Bold
                    oStyle_selection.italic = .Font.Italic
                    oStyle_selection.souligne = .Font.Underline
                    oStyle_selection.barre = .Font.Strikeout
                    ' SizeInPoints keeps the stored size in points whatever unit the dialog's Font
                    ' was built with.
                    oStyle_selection.taille = .Font.SizeInPoints
                    oStyle_selection.couleur = .Color
                End If

            End With
        Catch exc As Exception
            Dim message As String = exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Public Sub couleur_texte()
        Try
            ' Same read, change, apply and refresh sequence as police, with the colour dialog
            ' changing only the text colour.
            recuperer_style_selection()
            coloriser_texte()
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception
        End Try
    End Sub

    Public Sub coloriser_texte()
        Dim ColorDialog1 As New ColorDialog
        ' A Static local lives across calls, so custom colours edited in the dialog are offered
        ' again next time; coloriser_fond keeps its own separate set. RGB packs the channels with
        ' red in the low byte, the integer form CustomColors takes, starting the set with pure
        ' red, green and blue.
        Static CustomColors() As Integer = _
          {RGB(255, 0, 0), RGB(0, 255, 0), _
           RGB(0, 0, 255)}
        Try
            With ColorDialog1
                .CustomColors = CustomColors
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                .SolidColorOnly = True
                .ShowHelp = False
                If .ShowDialog() = DialogResult.OK Then
                    oStyle_selection.couleur = .Color
                    CustomColors = .CustomColors
                End If
                ColorDialog1.Reset()
            End With
        Catch exc As Exception
            Dim message As String = exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)


        End Try
    End Sub

    Public Sub couleur_arriereplan_texte()
        Try
            ' Same sequence as couleur_texte, but coloriser_fond changes only the background
            ' colour.
            recuperer_style_selection()
            coloriser_fond()
            recreer_style_selection()
            mettre_a_jour_barre_outil()
        Catch exc As Exception
        End Try


    End Sub

    Public Sub coloriser_fond()
        Dim ColorDialog1 As New ColorDialog
        ' Mirrors coloriser_texte for the background colour, with its own persistent custom
        ' colours.
        Static CustomColors() As Integer = _
          {RGB(255, 0, 0), RGB(0, 255, 0), _
           RGB(0, 0, 255)}

        Try
            With ColorDialog1
                .CustomColors = CustomColors
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                .SolidColorOnly = True
                .ShowHelp = False
                If .ShowDialog() = DialogResult.OK Then
                    oStyle_selection.couleur_fond = .Color
                    CustomColors = .CustomColors
                End If
                ColorDialog1.Reset()
            End With

        Catch exc As Exception
            Dim message As String = exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    ''' <summary>
    ''' indente le texte sélectionné
    ''' </summary>
    Public Sub indenter()
        Try
            ' SelectionIndent is in pixels, so each click moves the selected paragraphs 30 pixels
            ' further right.
            RichTextBox1.SelectionIndent += 30
        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Retire l'indentation 
    ''' </summary>
    Public Sub deindenter()
        Try
            ' At 0 nothing is removed; otherwise 30 is taken off, so 60 steps to 30, then to 0.
            If RichTextBox1.SelectionIndent = 0 Then

            Else
                RichTextBox1.SelectionIndent -= 30
            End If
        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    '''  s'aligne à gauche
    ''' </summary>
    Public Sub aligner_gauche()
        Try
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Left

        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' aligner_centre
    ''' </summary>
    Public Sub aligner_centre()
        Try
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Center

        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' s'aligne à droite
    ''' </summary>
    Public Sub aligner_droite()
        Try
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Right

        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mettre puces
    ''' </summary>
    Public Sub mettre_puces()
        Try
            ' The toggle reads the button's own Checked state, not RichTextBox1.SelectionBullet,
            ' and mettre_a_jour_barre_outil does not change this button, so its state is whatever
            ' the last click left.
            If pucesStripButton.Checked Then
                RichTextBox1.SelectionBullet = False
                pucesStripButton.Checked = False
            Else
                RichTextBox1.SelectionBullet = True
                pucesStripButton.Checked = True
            End If
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' insérer une image
    ''' </summary>
    Public Sub inserer_image()
        Dim SelectImage As OpenFileDialog = New OpenFileDialog
        Try
            With SelectImage
                .Filter = "Toutes les images (*.jpg,*.jpeg, *.png,*.bmp,*.gif)|*.jpg;*.jpeg;*.png;*.bmp;*.gif|Tous les fichiers|*.*"
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = False
                .ShowReadOnly = False
                .ReadOnlyChecked = False
                .Title = "Choisir une image ..."
            End With
            If SelectImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' A file that Bitmap cannot read throws, and the catch shows why and leaves the text
                ' unchanged.
                Dim bm As New Bitmap(SelectImage.FileName)
                ' The image reaches the text through the clipboard, replacing what the user had
                ' copied; False means the data is not kept after the application exits. Pasting in
                ' the Bitmap format inserts it at the caret, replacing any selection.
                Clipboard.SetDataObject(bm, False)
                RichTextBox1.Paste(DataFormats.GetFormat(DataFormats.Bitmap))
            End If
        Catch exc As Exception
            Dim message As String = exc.Message & exc.StackTrace
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Afficher un apercu avant impression
    ''' </summary>
    Public Sub apercu_avant_impression()

        ' The preview runs the same PrintPage handler as printing; BeginPrint puts the start
        ' position and page counter back for each of them.
        Dim PrintPreviewDialog1 As New PrintPreviewDialog()
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Imprime sur l'imprimante choisie
    ''' </summary>
    Public Sub imprimer()

        ' Giving the dialog PrintDocument1 lets the user's printer choice land in that document's
        ' printer settings before Print.
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Print raises BeginPrint once, then PrintPage again and again until a handler sets
            ' HasMorePages to False.
            PrintDocument1.Print()

        End If


    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'chaque aperçu ou impression repart du premier caractère et de la page 1
        m_nFirstCharOnPage = 0
        ipage = 1
    End Sub

    ''' <summary>
    ''' Prints one page: FormatRange renders the text from m_nFirstCharOnPage into the margin bounds
    ''' and returns where the next page starts, then a page number is drawn near the bottom right.
    ''' Example: 5000 characters of which the first 2200 fit return 2200, less than 5000, so ipage
    ''' goes to 2 and another page is requested.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim font As New Font("Microsoft Sans Serif", 10)


        Dim aPen As New Pen(Color.Blue, 2)

        Dim largeur_page As Integer
        Dim hauteur_page As Integer
        Dim aire_largeur_page As Integer
        Dim aire_hauteur_page As Integer

        largeur_page = PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize.Width
        hauteur_page = PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize.Height
        With PrintDocument1.DefaultPageSettings
            ' Paper sizes and margins are in hundredths of an inch. With 850 by 1100 paper and 100
            ' on every side, the width becomes 650 and the height 1000, only the top margin being
            ' taken off, so the number is drawn at 740, 1050.
            aire_largeur_page = .PaperSize.Width - .Margins.Left - .Margins.Right
            aire_hauteur_page = .PaperSize.Height - .Margins.Top
        End With


        ' FormatRange must return, and so release the device context, before DrawString uses
        ' e.Graphics again.
        m_nFirstCharOnPage = FormatRange(False, e, m_nFirstCharOnPage, RichTextBox1.Text.Length)

        e.Graphics.DrawString("page: " & ipage, font, Brushes.Black, aire_largeur_page + 90, aire_hauteur_page + 50)


        If m_nFirstCharOnPage < RichTextBox1.Text.Length Then

            ipage = ipage + 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The font and pen are created for each page and disposed here before the next one.
        font.Dispose()
        aPen.Dispose()

    End Sub

    ''' <summary>
    ''' Has the RichTextBox lay out characters charFrom to charTo on the page's device context
    ''' through EM_FORMATRANGE and returns the index of the first character that did not fit. With
    ''' measureOnly, wParam 0 asks for layout without drawing; otherwise 1 draws. Page and margin
    ''' bounds arrive in hundredths of an inch and are converted to twips, the unit the message
    ''' expects.
    ''' </summary>
    Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer) As Integer

        Dim rcPage As STRUCT_RECT
        Dim rc As STRUCT_RECT
        Dim hdc As IntPtr
        Dim chrg As STRUCT_CHAR_RANGE
        Dim fmtRange As STRUCT_FORMAT_RANGE
        Dim res As Integer
        Dim wpars As Integer
        Dim lpars As IntPtr

        chrg.cpMin = charFrom
        chrg.cpMax = charTo

        ' Example: a top margin of 100, one inch, becomes 1440 twips.
        rc.top = HundredthInchToTwips(e.MarginBounds.Top)
        rc.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
        rc.left = HundredthInchToTwips(e.MarginBounds.Left)
        rc.right = HundredthInchToTwips(e.MarginBounds.Right)

        rcPage.top = HundredthInchToTwips(e.PageBounds.Top)
        rcPage.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
        rcPage.left = HundredthInchToTwips(e.PageBounds.Left)
        rcPage.right = HundredthInchToTwips(e.PageBounds.Right)

        ' Between GetHdc and ReleaseHdc the Graphics object must not be used, so the release below
        ' has to run before the caller draws on it.
        hdc = e.Graphics.GetHdc()  ' Pointeur sur le dispositif d'impression renvoyé par le graphics

        fmtRange.chrg = chrg
        fmtRange.hdc = hdc
        ' Rendering and measuring both use the printer's context, so line breaks come from printer
        ' metrics rather than from the screen.
        fmtRange.hdcTarget = hdc
        fmtRange.rc = rc
        fmtRange.rcPage = rcPage

        If measureOnly Then
            wpars = 0
        Else
            wpars = 1
        End If

        ' SendMessage takes the structure by pointer, so it is copied into unmanaged memory first
        ' and that block is freed once the call returns.
        lpars = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRange)) ' Alloue un bloc de mémoire
        Marshal.StructureToPtr(fmtRange, lpars, False) 'Copie le contenu de la structure managed fmtRange vers le bloc unmanaged lpars

        res = SendMessage(Me.RichTextBox1.Handle, EM_FORMATRANGE, wpars, lpars) 'Envoie un message win32 en utilisant la routine unmanaged SendMessage
        Marshal.FreeCoTaskMem(lpars) 'Libère la mémoire
        e.Graphics.ReleaseHdc(hdc)

        ' Return the last character printed + 1 (printing start from this point for the next page)
        Return res
    End Function

    ''' <summary>
    ''' One inch is 1440 twips, so one hundredth is 14.4; Convert.ToInt32 rounds to the nearest
    ''' integer, e.g. 1 gives 14 and 25 gives 360.
    ''' </summary>
    Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
        Return Convert.ToInt32(n * 14.4)
    End Function

    ''' <summary>
    ''' Sending EM_FORMATRANGE with a null lParam tells the control to free the formatting
    ''' information it cached for the device.
    ''' </summary>
    Public Sub FormatRangeDone()
        Dim lpars As IntPtr = New IntPtr(0)
        SendMessage(Me.RichTextBox1.Handle, EM_FORMATRANGE, 0, lpars)
    End Sub

#Region "Déclarations pour imprimer / Appliquer une police avec un codage différent du type Unicode"

    ''' <summary>
    ''' Declared with an Integer wParam and an IntPtr lParam, so both a structure pointer and the
    ''' null pointer of FormatRangeDone fit; the result is what EM_FORMATRANGE and EM_SETCHARFORMAT
    ''' report.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' Sequential layout keeps left, top, right, bottom in the order of the Win32 RECT; values here
    ''' are in twips.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure
    ''' <summary>
    ''' Field order follows the Win32 CHARFORMAT structure; cbSize tells the control which layout it
    ''' receives, and szFaceName is marshalled as a fixed block of 32 characters.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHAR_FORMAT
        Public cbSize As Integer
        Public dwMask As UInteger
        Public dwEffects As UInteger
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName() As Char
    End Structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHAR_RANGE
        Public cpMin As Integer                 ' First character of range (0 for start of doc)
        Public cpMax As Integer                 ' Last character of range (-1 for end of doc)
    End Structure
    ''' <summary>
    ''' Mirrors FORMATRANGE: both device contexts, the margin rectangle, the full page rectangle and
    ''' the character range, in the order the control reads them through the pointer.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_FORMAT_RANGE
        Public hdc As IntPtr                    ' Actual Metadc
        Public hdcTarget As IntPtr              ' Target Metadc
        Public rc As STRUCT_RECT                ' Rectangle in which to format
        Public rcPage As STRUCT_RECT            ' Physically printable page size
        Public chrg As STRUCT_CHAR_RANGE        ' Range of characters to format
    End Structure


    Const WM_USER As Integer = 1024
    ''' <summary>
    ''' WM_USER is 1024, so EM_FORMATRANGE is 1081 and EM_SETCHARFORMAT 1092; SCF_SELECTION makes
    ''' EM_SETCHARFORMAT act on the current selection.
    ''' </summary>
    Const EM_FORMATRANGE As Integer = (WM_USER + 57)
    Const EM_GETCHARFORMAT As Integer = (WM_USER + 58)
    Const EM_SETCHARFORMAT As Integer = (WM_USER + 68)
    Const SCF_SELECTION As Integer = &H1
    Const SCF_WORD As Integer = &H2
    Const SCF_ALL As Integer = &H4

    ''' <summary>
    ''' CFM_ flags go in dwMask to say which attributes a call sets; CFE_ flags in dwEffects give
    ''' their values, and an attribute named in the mask but absent from the effects is cleared.
    ''' </summary>
    Const CFM_BOLD As Long = &H1L
    Const CFM_ITALIC As Long = &H2L
    Const CFM_UNDERLINE As Long = &H4L
    Const CFM_STRIKEOUT As Long = &H8L
    Const CFM_PROTECTED As Long = &H10L
    Const CFM_LINK As Long = &H20L
    Const CFM_SIZE As Long = &H80000000L
    Const CFM_COLOR As Long = &H40000000L
    Const CFM_FACE As Long = &H20000000L
    Const CFM_OFFSET As Long = &H10000000L
    Const CFM_CHARSET As Long = &H8000000L
    Const CFE_BOLD As Long = &H1L
    Const CFE_ITALIC As Long = &H2L
    Const CFE_UNDERLINE As Long = &H4L
    Const CFE_STRIKEOUT As Long = &H8L
    Const CFE_PROTECTED As Long = &H10L
    Const CFE_LINK As Long = &H20L
    Const CFE_AUTOCOLOR As Long = &H40000000L

    ''' <summary>
    ''' Shared by BeginPrint and PrintPage: the index where the next page starts and the number
    ''' drawn on the current page. BeginPrint resets both for each print or preview.
    ''' </summary>
    Private m_nFirstCharOnPage As Integer
    Private ipage As Integer

#End Region

#Region "Appliquer une police avec un codage différent du type Unicode "


    ''' <summary>
    ''' Sets only the face name of the selection through EM_SETCHARFORMAT, leaving size and styles
    ''' alone because dwMask names CFM_FACE only. Returns True when the control reports success.
    ''' </summary>
    Public Function SetSelectionFont(ByVal face As String) As Boolean
        Dim cf As New STRUCT_CHAR_FORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        cf.dwMask = Convert.ToUInt32(CFM_FACE)
        cf.szFaceName = New [Char](32) {}
        ' At most 31 characters are copied, so a zero character remains within the first 32 to end
        ' the name; 'Arial' fills 5 and leaves the rest zero.
        face.CopyTo(0, cf.szFaceName, 0, Math.Min(31, face.Length))

        Dim lParam As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, lParam, False)

        Dim res As Integer = SendMessage(RichTextBox1.Handle, EM_SETCHARFORMAT, SCF_SELECTION, lParam)
        Marshal.FreeCoTaskMem(lParam)

        If res <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SetSelectionSize(ByVal size As Integer) As Boolean
        Dim cf As New STRUCT_CHAR_FORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        cf.dwMask = Convert.ToUInt32(CFM_SIZE)
        ' yHeight is in twips, 20 per point: 12 points gives 240.
        cf.yHeight = size * 20

        Dim lParam As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, lParam, False)

        Dim res As Integer = SendMessage(RichTextBox1.Handle, EM_SETCHARFORMAT, SCF_SELECTION, lParam)
        Marshal.FreeCoTaskMem(lParam)

        If res <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SetSelectionBold(ByVal bold As Boolean) As Boolean
        ' With the bold mask, an effect of 0 clears bold only; other attributes are untouched
        ' because they are not in the mask.
        If bold Then
            Return SetSelectionStyle(CFM_BOLD, CFE_BOLD)
        Else
            Return SetSelectionStyle(CFM_BOLD, 0)
        End If
    End Function

    Public Function SetSelectionItalic(ByVal italic As Boolean) As Boolean
        If italic Then
            Return SetSelectionStyle(CFM_ITALIC, CFE_ITALIC)
        Else
            Return SetSelectionStyle(CFM_ITALIC, 0)
        End If
    End Function

    Public Function SetSelectionUnderlined(ByVal underlined As Boolean) As Boolean
        If underlined Then
            Return SetSelectionStyle(CFM_UNDERLINE, CFE_UNDERLINE)
        Else
            Return SetSelectionStyle(CFM_UNDERLINE, 0)
        End If
    End Function

    ''' <summary>
    ''' Shared by the bold, italic and underline setters: the mask picks one attribute and the
    ''' effect turns it on or off, e.g. CFM_ITALIC with 0 removes italic from the whole selection.
    ''' </summary>
    Private Function SetSelectionStyle(ByVal mask As Integer, ByVal effect As Integer) As Boolean
        Dim cf As New STRUCT_CHAR_FORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        cf.dwMask = Convert.ToUInt32(mask)
        cf.dwEffects = Convert.ToUInt32(effect)

        Dim lParam As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, lParam, False)

        Dim res As Integer = SendMessage(RichTextBox1.Handle, EM_SETCHARFORMAT, SCF_SELECTION, lParam)
        Marshal.FreeCoTaskMem(lParam)

        ' A non-zero result means the control applied the format; 0 becomes False for the caller.
        If res <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function


#End Region

End Class
