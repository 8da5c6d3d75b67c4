''' <summary>
''' Valeurs partagées du projet : les données saisies dans frmProjet, les résultats de
''' Calcul_Eclairage et le chemin du fichier projet.
''' </summary>
Module General

    'données du projet
    Public local As String
    Public a, b, h1, d, Uplaf, Umur, Uplanutile, rend As Double
    Public nb, Flux, Ecl As Integer

    'résultats du calcul
    Public K, Ut, rendB, flTot, EclMoy As Double
    Public nbLum As Integer

    'chemin du fichier projet
    Public l_strFileName As String

    ''' <summary>
    ''' Remet toutes les valeurs du projet à zéro
    ''' </summary>
    Sub Mise_a_zero_generale()
        local = ""
        a = 0
        b = 0
        h1 = 0
        d = 0
        Uplaf = 0
        Umur = 0
        Uplanutile = 0
        rend = 0
        nb = 0
        Flux = 0
        Ecl = 0
        K = 0
        Ut = 0
        rendB = 0
        flTot = 0
        EclMoy = 0
        nbLum = 0
        l_strFileName = ""
    End Sub

    ''' <summary>
    ''' Filtre les touches d'une zone numérique : chiffres, touches de contrôle et un seul
    ''' séparateur décimal de la culture courante, celui que lit CDbl.
    ''' </summary>
    Sub Gestion_Keypress(ByVal e As KeyPressEventArgs, ByVal txt As TextBox)
        Dim separateur As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' Le texte sélectionné sera remplacé par la frappe, il ne compte donc pas.
        Dim reste As String = txt.Text.Remove(txt.SelectionStart, txt.SelectionLength)
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            'touche acceptée
        ElseIf e.KeyChar = separateur And Not reste.Contains(separateur) Then
            'premier séparateur décimal accepté
        Else
            e.Handled = True
        End If
    End Sub

End Module
