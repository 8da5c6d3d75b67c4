''' <summary>
''' Enregistrement et lecture du fichier projet General.l_strFileName : un fichier texte avec
''' une donnée par ligne, dans l'ordre local, a, b, h1, d, Uplaf, Umur, Uplanutile, nb, Flux,
''' rend, Ecl. Les nombres sont écrits avec le point décimal, quelle que soit la culture.
''' </summary>
Module Lecture

    ''' <summary>
    ''' Ecrit les données du projet dans le fichier. Les résultats ne sont pas enregistrés :
    ''' Executer les recalcule.
    ''' </summary>
    Sub Ecriture_Fichier()
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Try
            System.IO.File.WriteAllLines(l_strFileName, New String() {local, _
                a.ToString(inv), b.ToString(inv), h1.ToString(inv), d.ToString(inv), _
                Uplaf.ToString(inv), Umur.ToString(inv), Uplanutile.ToString(inv), _
                nb.ToString(inv), Flux.ToString(inv), rend.ToString(inv), Ecl.ToString(inv)})
        Catch ex As Exception
            Dim sMessage As String = "Impossible d'enregistrer le projet" + vbNewLine & "Exception: " + ex.Message
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Sub Ecriture_Fichier")
        End Try
    End Sub

    ''' <summary>
    ''' Lit les données du projet. l_bBoolOK vaut True quand toutes les valeurs ont été lues,
    ''' sinon False après un message qui dit pourquoi.
    ''' </summary>
    Sub Lecture_fichier(ByRef l_bBoolOK As Boolean)
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        l_bBoolOK = False
        Try
            Dim lignes() As String = System.IO.File.ReadAllLines(l_strFileName)
            If lignes.Length < 12 Then
                Throw New System.IO.InvalidDataException("le fichier contient " & lignes.Length & " lignes au lieu de 12")
            End If
            local = lignes(0)
            a = Double.Parse(lignes(1), inv)
            b = Double.Parse(lignes(2), inv)
            h1 = Double.Parse(lignes(3), inv)
            d = Double.Parse(lignes(4), inv)
            Uplaf = Double.Parse(lignes(5), inv)
            Umur = Double.Parse(lignes(6), inv)
            Uplanutile = Double.Parse(lignes(7), inv)
            nb = Integer.Parse(lignes(8), inv)
            Flux = Integer.Parse(lignes(9), inv)
            rend = Double.Parse(lignes(10), inv)
            Ecl = Integer.Parse(lignes(11), inv)
            l_bBoolOK = True
        Catch ex As Exception
            Dim sMessage As String = "Impossible de lire le projet " + l_strFileName + vbNewLine & "Exception: " + ex.Message
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Sub Lecture_fichier")
        End Try
    End Sub

End Module
