Public Class FrmEclairage
    
    '****************************************************************************************************
    '  Nom de la Procedure        : frmEclairage_Closing
    '  Objet                      : fermeture d'affichage du formulaire frmEclairage
    '  Parametres d'entree        : sender : l'objet qui declenche l'evenement
    '                               e : Evenement cancelEventArgs
    '****************************************************************************************************
    Private Sub frmEclairage_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim mamsgbox As Integer
        mamsgbox = MsgBox("Voulez-vous quitter l'application ?", MsgBoxStyle.Question + vbYesNo, "Eclairage")
        If mamsgbox = vbYes Then
            'si reponse="Oui" on ferme l'application
            e.Cancel = False
            End
        Else
            ' Cancelling keeps the main window open.
            e.Cancel = True
        End If

    End Sub

    '****************************************************************************************************
    '  Nom de la Procedure        : mnuOuvrirProjet_Click
    '  Objet                      : Lance la procedure de lecture du fichier
    '  Parametres d'entree        : sender : l'objet qui declenche l'evenement
    '                               e : Evenement EventArgs
    '****************************************************************************************************
    Private Sub mnuOuvrirProjet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOuvrirUnProjet.Click
        Dim l_bBoolOK As Boolean
        Dim l_strFileName As String

        OpenFileDialog1.Title = "Ouvrir le projet"
        ' The data folder is a sibling of the current directory. Example: current directory
        ' C:\app\bin gives C:\app\data.
        OpenFileDialog1.InitialDirectory = IO.Directory.GetParent(IO.Directory.GetCurrentDirectory).ToString & "\data"
        OpenFileDialog1.Filter = "Fichiers textes (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The previous project is cleared first so its values do not mix with the file being
            ' read.
            General.Mise_a_zero_generale()
            General.l_strFileName = OpenFileDialog1.FileName
            ' Lecture_chaine takes its argument ByRef, so only this local copy is cut down to the
            ' file name; General.l_strFileName keeps the full path for Lecture_fichier.
            l_strFileName = General.l_strFileName
            Lecture_chaine(l_strFileName)
            Me.Text = "Eclairage : [ " + l_strFileName + " ]"
            ' realisation de la lecture du fichier
            Call Lecture.Lecture_fichier(l_bBoolOK)
            If Not l_bBoolOK Then
                ' A failed read clears whatever was partly loaded.
                General.Mise_a_zero_generale()
            End If
        End If

    End Sub

    '****************************************************************************************************
    '  Nom de la Procedure       : Lecture_chaine
    '  Objet                      : Extrait de la variable chaine, le nom de la structure definie par l utilisateur
    '  Parametres d'entree        : chemin : chemin du fichier projet, ramené au nom du fichier
    '****************************************************************************************************
    Private Sub Lecture_chaine(ByRef chemin As String)
        'Extrait de la variable chaine le nom de la structure définie par l'utilisateur
        Try
            'definition de la structure
            Dim longueur_ch As Integer
            Dim longueur_slash As Integer
            ' variable temporaire
            Dim longueur_tp As Integer
            'supprime les espaces avant et apres
            chemin = Trim(chemin)
            ' longueur de la chaine initiale
            longueur_ch = Len(chemin)
            'Recherche de la position du caractere séparateur
            longueur_slash = InStrRev(chemin, "\")
            ' Number of characters after the last backslash. Example: "C:\data\p.txt" has length
            ' 13 and the last "\" at 8, so the 5 characters "p.txt" are kept. With no backslash
            ' InStrRev gives 0 and the whole string is kept.
            longueur_tp = longueur_ch - longueur_slash
            chemin = Microsoft.VisualBasic.Right(chemin, longueur_tp)
        Catch ex As Exception
            'nop...
        End Try
    End Sub

    Private Sub EnregistrerLeProjetSousToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnregistrerLeProjetSousToolStripMenuItem.Click
        Dim bBoolOK As Boolean = True

        If Not bBoolOK Then
            'rien
        Else
            SaveFileDialog1.Title = "Enregistrer le projet sous ..."
            SaveFileDialog1.InitialDirectory = System.IO.Directory.GetParent(System.IO.Directory.GetCurrentDirectory).ToString + "\data"
            SaveFileDialog1.Filter = "Fichiers textes (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.RestoreDirectory = True
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                General.l_strFileName = SaveFileDialog1.FileName

                ' Ecriture_Fichier takes no argument and reads the path from
                ' General.l_strFileName, so that must be set first.
                Lecture.Ecriture_Fichier()

            End If


        End If

    End Sub

    Private Sub mnuQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuitter.Click

        Dim mamsgbox As Integer
        mamsgbox = MsgBox("Voulez-vous quitter l'application ?", MsgBoxStyle.Question + vbYesNo, "Structure")
        If mamsgbox = vbYes Then
            'si reponse="Oui" on ferme l'application
            Dim proc As Process
            Dim processes() As Process
            ' UBound > 0 means at least two processes carry this program's name; only this one is
            ' then killed, the other instances keep running with their work.
            If UBound(System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
                For Each proc In System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
                    If proc.Id = Process.GetCurrentProcess.Id Then proc.Kill()
                Next
            End If
            'fermeture des instances excels
            processes = Process.GetProcesses
            For Each proc In processes
                ' UCase makes the match case-insensitive. Only an instance opened in the background
                ' while this program ran (no window, started after it) is killed: the user's
                ' spreadsheet windows and an Excel already running are left alone.
                If UCase(proc.ProcessName) = "EXCEL" AndAlso proc.MainWindowHandle = IntPtr.Zero AndAlso proc.StartTime > Process.GetCurrentProcess.StartTime Then proc.Kill()
            Next
            End
        End If
    End Sub

    Private Sub mnuProjet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjet.Click

        Dim maProjet As New frmProjet()
        ' This requires IsMdiContainer = True on this form. Each click opens another editor
        ' window.
        maProjet.MdiParent = Me
        maProjet.Show()

    End Sub

    Private Sub mnuExecuter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExecuter.Click
        'Execution du projet
        Try
            Calcul.Calcul_Eclairage()
        Catch ex As Exception
            ' Un projet vide ou incomplet (nombre de lampes, flux ou rendement nul) fait échouer le calcul.
            MsgBox("Impossible d'exécuter le calcul" & vbCrLf & "Exception: " & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub mnuAide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAide.Click

        Try
            'lancement de la notice aide
            System.Diagnostics.Process.Start("Aide_Eclairage.pdf")
        Catch ex As Exception
            Dim strMsg As String = "Impossible d'afficher l'Aide" _
              & vbCrLf & "Exception: " & ex.Message & ex.StackTrace
            MsgBox(strMsg, MsgBoxStyle.Exclamation, Me.Text)
        End Try
        
    End Sub

    Private Sub mnuAProposDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAProposDe.Click
        'Affiche la fenetre d'a propos de ...
        Dim maFenAPropos As New frmSplash()
        maFenAPropos.ShowDialog()

    End Sub
End Class
