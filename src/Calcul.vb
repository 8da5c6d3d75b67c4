''' <summary>
''' Computes a room index and utilance from shared input values, derives the luminous flux, the
''' number of luminaires and the resulting mean illuminance, then writes the inputs and results into
''' an RTF calculation note. Calcul_Eclairage works through this in sequence: it interpolates in
''' three fixed utilance tables, does the lumen arithmetic, builds the RTF text with
''' RtfAnsiTextWriter into a StringWriter, saves it in the current directory and opens it in
''' frmEdit. It writes K, Ut, rendB, flTot, nbLum and EclMoy to shared variables, so all inputs must
''' be set before it is called. Mise_en_Forme_date turns a date's text into a form that fits in the
''' file name.
''' </summary>
Module Calcul

#Region "Sub Calcul_Eclairage()"
    ''' <summary>
    ''' The results are assigned before the note is built, so a failure while saving or showing the
    ''' note still leaves K, Ut, rendB, flTot, nbLum and EclMoy updated.
    ''' </summary>
    Sub Calcul_Eclairage()

        ' modif du 08/10/2010 (reglage bug pour ht=13 m et rendement supérieur à 50%)

        Dim sNomNote As String
        Dim DateDuJour As String

        'definition de la constante
        Dim UtilancePlaf As Double() = {0.75, 0.65, 0.55}
        Dim UtilancemurPlaf As Double() = {0.85, 0.8, 0.75}
        Dim UtilancemurPlafMur As Double() = {0.95, 0.9, 0.85}

        'déclaration du formulaire de visualisation de la note de calcul
        Dim frmNote As frmEdit

        'déclaration de variables
        Dim sNomFichier As String
        Dim nControleur As Integer
        Dim sTexte As String
        Dim sMessage As String

        Dim sNomPath As String

        ' Example: a = 10, b = 5 and h1 = 2 give 50 / (2 × 15) ≈ 1.67, which selects the 1–3
        ' branch.
        K = a * b / (h1 * (a + b))
        ' The value is continuous at each K boundary. For 1 ≤ K < 3 it moves linearly from
        ' UtilancePlaf at K = 1 to UtilancemurPlaf at K = 3. For 3 ≤ K < 5 it moves on to
        ' UtilancemurPlafMur at K = 5, and above that it stays flat.
        Select Case K
            Case Is < 1
                ' The three reflection coefficients are packed into one code. Example: 0.7, 0.5
                ' and 0.3 give 700 + 50 + 3 = 753, which is above 751, so column 0 is used
                ' unchanged.
                If (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 751 Then
                    Ut = UtilancePlaf(0)
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 731 Then
                    ' Between 731 and 751 the value is interpolated over a width of 20. Example:
                    ' code 741 gives 0.75 − 0.10 / 20 × 10 = 0.70, and code 731 gives exactly
                    ' 0.65, matching the next band.
                    Ut = UtilancePlaf(0) - (UtilancePlaf(0) - UtilancePlaf(1)) / 20 * (751 - (Uplaf * 1000 + Umur * 100 + Uplanutile * 10))
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 531 Then
                    Ut = UtilancePlaf(1) - (UtilancePlaf(1) - UtilancePlaf(2)) / 200 * (731 - (Uplaf * 1000 + Umur * 100 + Uplanutile * 10))
                Else
                    ' Below 531 the value scales linearly from 0 at code 0 up to column 2 at code
                    ' 531. For example, code 265.5 gives 0.275.
                    Ut = UtilancePlaf(2) / 531 * (Uplaf * 1000 + Umur * 100 + Uplanutile * 10)
                End If
            Case Is < 3
                If (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 751 Then
                    Ut = UtilancePlaf(0) + (UtilancemurPlaf(0) - UtilancePlaf(0)) / 2 * (K - 1)
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 731 Then
                    ' T1 and T2 are the K-interpolated values of the two neighbouring columns,
                    ' which are then interpolated on the code. Example: K = 2 and code 741 give T1
                    ' = 0.80, T2 = 0.725 and Ut = 0.7625.
                    Dim T1 As Double = UtilancePlaf(0) + (UtilancemurPlaf(0) - UtilancePlaf(0)) / 2 * (K - 1)
                    Dim T2 As Double = UtilancePlaf(1) + (UtilancemurPlaf(1) - UtilancePlaf(1)) / 2 * (K - 1)
                    Ut = T2 + (T1 - T2) / 20 * ((Uplaf * 1000 + Umur * 100 + Uplanutile * 10) - 731)
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 531 Then
                    Dim T1 As Double = UtilancePlaf(1) + (UtilancemurPlaf(1) - UtilancePlaf(1)) / 2 * (K - 1)
                    Dim T2 As Double = UtilancePlaf(2) + (UtilancemurPlaf(2) - UtilancePlaf(2)) / 2 * (K - 1)
                    Ut = T2 + (T1 - T2) / 200 * ((Uplaf * 1000 + Umur * 100 + Uplanutile * 10) - 531)
                Else
                    Dim T1 As Double = UtilancePlaf(2) + (UtilancemurPlaf(2) - UtilancePlaf(2)) / 2 * (K - 1)
                    Ut = T1 / 531 * (Uplaf * 1000 + Umur * 100 + Uplanutile * 10)
                End If
            Case Is < 5
                If (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 751 Then
                    ' This is the same two-step interpolation as the 1–3 branch, but anchored on
                    ' UtilancemurPlaf at K = 3 and UtilancemurPlafMur at K = 5.
                    Ut = UtilancemurPlaf(0) + (UtilancemurPlafMur(0) - UtilancemurPlaf(0)) / 2 * (K - 3)
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 731 Then
                    Dim T1 As Double = UtilancemurPlaf(0) + (UtilancemurPlafMur(0) - UtilancemurPlaf(0)) / 2 * (K - 3)
                    Dim T2 As Double = UtilancemurPlaf(1) + (UtilancemurPlafMur(1) - UtilancemurPlaf(1)) / 2 * (K - 3)
                    Ut = T2 + (T1 - T2) / 20 * ((Uplaf * 1000 + Umur * 100 + Uplanutile * 10) - 731)
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 531 Then
                    Dim T1 As Double = UtilancemurPlaf(1) + (UtilancemurPlafMur(1) - UtilancemurPlaf(1)) / 2 * (K - 3)
                    Dim T2 As Double = UtilancemurPlaf(2) + (UtilancemurPlafMur(2) - UtilancemurPlaf(2)) / 2 * (K - 3)
                    Ut = T2 + (T1 - T2) / 200 * ((Uplaf * 1000 + Umur * 100 + Uplanutile * 10) - 531)
                Else
                    Dim T1 As Double = UtilancemurPlaf(2) + (UtilancemurPlafMur(2) - UtilancemurPlaf(2)) / 2 * (K - 3)
                    Ut = T1 / 531 * (Uplaf * 1000 + Umur * 100 + Uplanutile * 10)
                End If
            Case Else
                If (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 751 Then
                    ' For K of 5 and above the utilance no longer depends on K, only on the
                    ' reflection code.
                    Ut = UtilancemurPlafMur(0)
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 731 Then
                    Ut = UtilancemurPlafMur(0) - (UtilancemurPlafMur(0) - UtilancemurPlafMur(1)) / 20 * (751 - (Uplaf * 1000 + Umur * 100 + Uplanutile * 10))
                ElseIf (Uplaf * 1000 + Umur * 100 + Uplanutile * 10) > 531 Then
                    Ut = UtilancemurPlafMur(1) - (UtilancemurPlafMur(1) - UtilancemurPlafMur(2)) / 200 * (731 - (Uplaf * 1000 + Umur * 100 + Uplanutile * 10))
                Else
                    Ut = UtilancemurPlafMur(2) / 531 * (Uplaf * 1000 + Umur * 100 + Uplanutile * 10)
                End If
        End Select
        ' rendB is the product of rend and the utilance, and the note prints it as the utilisation
        ' factor.
        rendB = rend * Ut
        ' Example: Ecl 300 lux, area 50 m², d 1.25 and rendB 0.56 give 33482 lm. If rendB is 0,
        ' this becomes Infinity and CInt fails with an OverflowException before any note is
        ' written; Executer shows it in a message.
        flTot = Ecl * (a * b) * d / rendB
        ' One is always added after truncation, even when the division is exact. Example: flTot
        ' 33482 with nb × Flux = 4000 gives 8.37, so 8 + 1 = 9 luminaires. An exact 8.0 would also
        ' give 9.
        nbLum = CInt(Fix(flTot / (nb * Flux))) + 1
        ' This recomputes the illuminance from the rounded-up count. Example: 9 × 4000 × 0.56 /
        ' (50 × 1.25) = 322.56 lux, printed as 322.6.
        EclMoy = (nbLum * nb * Flux) * rendB / (a * b * d)

        ' The RTF text builds up in this buffer and is read out only after Generate has been
        ' called.
        Dim oWriter As New System.IO.StringWriter
        Dim nomproduit As String
        nomproduit = "(A compléter)"
        Dim Redacteur As String
        Redacteur = "(A compléter)"
        ' The font is passed to the writer and disposed only after Generate.
        Dim police As New System.Drawing.Font(Drawing.FontFamily.GenericSerif, 12, Drawing.FontStyle.Regular)
        Dim rtfAnsiText As New RtfAnsiTextWriter(oWriter, police)

        ' Titre
        rtfAnsiText.WriteStartGroup()
        ' The title is set in 18-point bold underline, and the style is reset to 10-point plain
        ' afterwards so the header lines do not inherit it.
        rtfAnsiText.NewParagraph(RtfAnsiTextWriter.Align.Center)
        rtfAnsiText.Bold = True
        rtfAnsiText.FontSize = 18
        rtfAnsiText.Underline = True
        rtfAnsiText.WriteString("Dimensionnement d'une installation d'éclairage intérieur")
        rtfAnsiText.NewLine()
        rtfAnsiText.Bold = False
        rtfAnsiText.FontSize = 10
        rtfAnsiText.Underline = False
        'Entete
        rtfAnsiText.NewParagraph(RtfAnsiTextWriter.Align.Left)
        rtfAnsiText.WriteString("Note de calcul du : ")
        ' Date.Now is converted implicitly to text in the current culture before the separators
        ' are replaced, so the header shows the date with underscores.
        DateDuJour = Mise_en_Forme_date(Date.Now)
        rtfAnsiText.WriteString(DateDuJour)
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString("Rédacteur : " + Redacteur)
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString("Chantier : " + nomproduit)
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString("Logiciel : Eclairage " + " - " + " version 1.1" + " " + " 2006 - 2015")
        rtfAnsiText.NewLine()
        rtfAnsiText.NewLine()
        'Les données de l'entreprise
        rtfAnsiText.FontSize = 12
        rtfAnsiText.Bold = True
        rtfAnsiText.Underline = True
        rtfAnsiText.WriteString("1 - Rappel des hypothèses")
        rtfAnsiText.Bold = False
        rtfAnsiText.FontSize = 10
        rtfAnsiText.Underline = False
        rtfAnsiText.NewLine()
        rtfAnsiText.NewLine()
        ' "#0.00" gives two decimals with the current culture's separator; for example, 10 prints
        ' as 10.00 or 10,00.
        rtfAnsiText.WriteString("Local " + local + " de " + a.ToString("#0.00") + " x " + b.ToString("#0.00") + " m avec h1 = " + h1.ToString("#0.00") + " m.")
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString("Avec coefficient de réflexion plafond = " + Uplaf.ToString("#0.00") + " ; coefficient de réflexion mur = " + Umur.ToString("#0.00") + " ; coefficient de réflexion du plan utile = " + Uplanutile.ToString("#0.00"))
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString("Coeffcient de dépréciation : " + d.ToString("#0.00"))
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString("L'éclairage moyen demandé, aprés application du coeffcient de dépréciation, est de " + Ecl.ToString("#0") + " lux")
        rtfAnsiText.NewLine()
        rtfAnsiText.NewLine()
        ' le calcul
        rtfAnsiText.FontSize = 12
        rtfAnsiText.Bold = True
        rtfAnsiText.Underline = True
        rtfAnsiText.WriteString("2 - Résultats du calcul")
        rtfAnsiText.Bold = False
        rtfAnsiText.FontSize = 10
        rtfAnsiText.Underline = False
        rtfAnsiText.NewLine()
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString(" Indice du local : " + K.ToString("#0.00"))
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString(" Utilance du local : " + Ut.ToString("0.00"))
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString(" Facteur d'utilisation (rendement global de l'installation): " + rendB.ToString("0.00"))
        rtfAnsiText.NewLine()
        rtfAnsiText.WriteString(" Nombre total de luminaires : " + nbLum.ToString("###"))
        rtfAnsiText.NewLine()

        rtfAnsiText.WriteString(" Eclairement moyen obtenu aprés dépréciation : " + EclMoy.ToString("####.0") + " lux.")
        rtfAnsiText.NewLine()

        ' The name uses the same underscore-formatted timestamp, so it contains no slash or colon.
        sNomNote = "Eclairage_" + Mise_en_Forme_date(Date.Now) + ".rtf"
        sNomPath = System.IO.Directory.GetCurrentDirectory().ToString

        ' The note is saved in whatever directory is current when this Sub runs.
        sNomFichier = sNomPath + "\" + sNomNote

        ' Generate is called before the font is disposed and before oWriter is read, matching the
        ' order the writer was set up with.
        rtfAnsiText.Generate()
        police.Dispose()

        sTexte = oWriter.ToString
        ' This write is outside the Try, so a file error escapes this Sub to Executer's message.
        System.IO.File.WriteAllText(sNomFichier, sTexte)

        'Méthode d'affichage du choix utilisateur
        nControleur = 1

        ' This Try covers only displaying the note; the calculation and the file write happen
        ' before it.
        Try


            '#######################################################################
            'lancement de la note de calcul dans frmEdit ou WORD
            Select Case nControleur

                '«««««««««««««  ouverture dans frmEdit  »»»»»»»»»»»»»»»»
                Case 1

                    'Creating a new instance of the frmEd form:
                    frmNote = New frmEdit

                    'Assign a name to the file open automaticaly
                    'Our sub acting on the frmEd to display the file:
                    frmNote.Affichage_frmEdit(sNomFichier)


                Case 2
                    'affichage de la note de calcul hors access dans
                    'Afficher le rapport WORD
                    Dim word As New ProcessStartInfo("word.exe")
                    word.WindowStyle = ProcessWindowStyle.Normal
                    word.Arguments = sNomFichier
                    Process.Start(word.Arguments)


            End Select
            '#######################################################################
        Catch ex As Exception
            ' The message shows the exception text followed directly by its stack trace.
            sMessage = "Impossible d'afficher la note de calcul" + vbNewLine & "Exception: " + ex.Message + ex.StackTrace
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Sub Calcul_Eclairage")
        End Try

    End Sub

    'Function qui replace / par _
    Private Function Mise_en_Forme_date(ByVal sDate As String) As String
        ' Slashes, spaces and colons all become underscores; for example, the pattern "dd/MM/yyyy
        ' HH:mm:ss" turns into "dd_MM_yyyy_HH_mm_ss".
        Mise_en_Forme_date = Replace(Replace(Replace(sDate, "/", "_"), " ", "_"), ":", "_")
    End Function

#End Region


End Module
