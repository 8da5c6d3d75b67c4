<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Outils communs des tests : dossier courant de travail et fermeture des fenêtres modales.
''' </summary>
Module Outils

    ''' <summary>
    ''' Crée un dossier vide, en fait le dossier courant (la note y est écrite) et fixe la culture
    ''' invariante pour que les nombres s'écrivent avec le point.
    ''' </summary>
    Function Dossier_de_travail() As String
        Dim sDossier As String = Path.Combine(Path.GetTempPath(), "eclairage_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDossier)
        Directory.SetCurrentDirectory(sDossier)
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Return sDossier
    End Function

    ''' <summary>
    ''' Exécute l'action en fermant chaque fenêtre modale (MsgBox, boîte de dialogue) dès qu'elle
    ''' s'affiche ; rend pour chacune son titre, son message et le texte de ses étiquettes. Avec une
    ''' réponse, la fenêtre se ferme sur cette réponse (Oui d'une MsgBox, par exemple).
    ''' </summary>
    Function Fermer_fenetres(ByVal action As Action, Optional ByVal reponse As DialogResult = DialogResult.None) As List(Of String)
        Dim vues As New List(Of String)
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.Modal AndAlso f.Visible Then
                                               ' Mono garde le message d'une MsgBox dans le champ msgbox_text.
                                               Dim champ = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                               Dim message As Object = If(champ Is Nothing, "", champ.GetValue(f))
                                               vues.Add(f.Text & " | " & CStr(message) & " | " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                               If reponse = DialogResult.None Then f.Close() Else f.DialogResult = reponse
                                           End If
                                       Next
                                   End Sub
        minuterie.Start()
        Try
            action()
        Finally
            minuterie.Stop()
            minuterie.Dispose()
        End Try
        Return vues
    End Function

    ''' <summary>
    ''' Projet de l'exemple : local 10 x 5 m, h1 2.5, réflexions 0.7 / 0.5 / 0.1, d 1.25,
    ''' 2 lampes de 3000 lm, rendement 0.8, 300 lux.
    ''' </summary>
    Sub Projet_exemple()
        General.local = "Bureau"
        General.a = 10
        General.b = 5
        General.h1 = 2.5
        General.d = 1.25
        General.Uplaf = 0.7
        General.Umur = 0.5
        General.Uplanutile = 0.1
        General.nb = 2
        General.Flux = 3000
        General.rend = 0.8
        General.Ecl = 300
    End Sub

    ''' <summary>
    ''' Ferme les éditeurs de note ouverts par Executer.
    ''' </summary>
    Sub Fermer_editeurs()
        For Each f As frmEdit In Application.OpenForms.OfType(Of frmEdit)().ToList()
            f.Dispose()
        Next
    End Sub

End Module

''' <summary>
''' Programme de l'essai de Quitter, lancé dans son propre processus puisque Quitter termine le
''' processus : ouvre la fenêtre principale, choisit Fichier > Quitter et répond Oui.
''' </summary>
Module Programme_Quitter

    Sub Main()
        Dim fen As New FrmEclairage()
        fen.Show()
        Fermer_fenetres(Sub() fen.mnuQuitter.PerformClick(), DialogResult.Yes)
    End Sub

End Module
