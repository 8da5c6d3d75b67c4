' A dialog for editing a set of shared values, mostly numbers. On load, Affichage copies those
' values into the text boxes, but only when General.a is not zero. Each numeric box selects its
' whole text on focus and hands every keypress to Gestion_Keypress. OK runs Lecture and closes the
' form only if every box converts. Cancel closes the form without reading any box.
Imports System.Windows.Forms
Public Class frmProjet
    Private Sub Texta_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Texta.Enter
        ' Selecting from position 0 for the full length lets the first key typed replace the old
        ' value instead of adding to it.
        Texta.SelectionStart = 0
        Texta.SelectionLength = Texta.Text.Length
    End Sub
    Private Sub Texta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Texta.KeyPress
        ' Every numeric box sends its keypress to this same call with itself as the target, so a
        ' change to Gestion_Keypress affects all eleven boxes. TextNom has no such handler.
        Gestion_Keypress(e, Texta)
    End Sub
    Private Sub Textb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textb.Enter
        Textb.SelectionStart = 0
        Textb.SelectionLength = Textb.Text.Length
    End Sub
    Private Sub Textb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textb.KeyPress
        Gestion_Keypress(e, Textb)
    End Sub
    Private Sub Texth1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Texth1.Enter
        Texth1.SelectionStart = 0
        Texth1.SelectionLength = Texth1.Text.Length
    End Sub
    Private Sub Texth1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Texth1.KeyPress
        Gestion_Keypress(e, Texth1)
    End Sub
    Private Sub Textd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textd.Enter
        Textd.SelectionStart = 0
        Textd.SelectionLength = Textd.Text.Length
    End Sub
    Private Sub Textd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textd.KeyPress
        Gestion_Keypress(e, Textd)
    End Sub
    Private Sub Textpl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textpl.Enter
        Textpl.SelectionStart = 0
        Textpl.SelectionLength = Textpl.Text.Length
    End Sub
    Private Sub Textpl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textpl.KeyPress
        Gestion_Keypress(e, Textpl)
    End Sub
    Private Sub Textmur_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textmur.Enter
        Textmur.SelectionStart = 0
        Textmur.SelectionLength = Textmur.Text.Length
    End Sub
    Private Sub Textmur_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textmur.KeyPress
        Gestion_Keypress(e, Textmur)
    End Sub
    Private Sub Textplutil_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textplutil.Enter
        Textplutil.SelectionStart = 0
        Textplutil.SelectionLength = Textplutil.Text.Length
    End Sub
    Private Sub Textplutil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textplutil.KeyPress
        Gestion_Keypress(e, Textplutil)
    End Sub
    Private Sub Textflux_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textflux.Enter
        Textflux.SelectionStart = 0
        Textflux.SelectionLength = Textflux.Text.Length
    End Sub
    Private Sub Textflux_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textflux.KeyPress
        Gestion_Keypress(e, Textflux)
    End Sub
    Private Sub Textnb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textnb.Enter
        Textnb.SelectionStart = 0
        Textnb.SelectionLength = Textnb.Text.Length
    End Sub
    Private Sub Textnb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textnb.KeyPress
        Gestion_Keypress(e, Textnb)
    End Sub
    Private Sub Textrend_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textrend.Enter
        Textrend.SelectionStart = 0
        Textrend.SelectionLength = Textrend.Text.Length
    End Sub
    Private Sub Textrend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textrend.KeyPress
        Gestion_Keypress(e, Textrend)
    End Sub
    Private Sub Textecl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEcl.Enter
        TextEcl.SelectionStart = 0
        TextEcl.SelectionLength = TextEcl.Text.Length
    End Sub
    Private Sub Textecl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEcl.KeyPress
        Gestion_Keypress(e, TextEcl)
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim bOK As Boolean = True
        ' Reads the boxes before Dispose, while the controls still exist. After the format message
        ' the dialog stays open so the box can be corrected.
        Lecture(bOK)
        ' A failed read returns here before Dispose, so the user can correct the box.
        If Not bOK Then Return
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Cancel never calls Lecture, so the shared values keep what they held when the form
        ' opened.
        Me.Dispose()
        Me.Finalize()
    End Sub
    Private Sub frmProjet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The boxes are filled once, when the form loads.
        Affichage()
    End Sub
    Private Sub Affichage()
        'Affichages des variables sur les zones Textes
        '#######################
        If General.a <> 0 Then
            TextNom.Text = local
            ' Format and CDbl both use the current culture's decimal separator, so the text reads
            ' back in Lecture. A value such as 0.456 shows as "0.46", so pressing OK without
            ' editing stores 0.46.
            Texta.Text = Format(General.a, "#0.00")
            Textb.Text = Format(General.b, "#0.00")
            Textd.Text = Format(General.d, "#0.00")
            Texth1.Text = Format(General.h1, "#0.00")
            Textpl.Text = Format(General.Uplaf, "0.00")
            Textmur.Text = Format(General.Umur, "0.00")
            Textplutil.Text = Format(General.Uplanutile, "0.00")
            ' The "#0" pattern keeps one digit, so a zero prints as "0" and reads back with CInt.
            Textnb.Text = Format(General.nb, "#0")
            Textflux.Text = Format(General.Flux, "#0")
            Textrend.Text = Format(General.rend, "0.00")
            ' The "###0" pattern prints 500 as "500" and 0 as "0", so the box never goes blank for
            ' CInt to reject.
            TextEcl.Text = Format(General.Ecl, "###0")
        End If
    End Sub
    ''' <summary>
    ''' Reads every box into the shared values in the order listed. Every box is converted once
    ''' before anything is stored, so when one box fails to convert the shared values keep their
    ''' old contents, the message below is shown and bOK stays False.
    ''' </summary>
    Private Sub Lecture(ByRef bOK As Boolean)
        ' bOK is cleared before the Try, so any exception below leaves it False for btnOK_Click.
        bOK = False
        Try
            'Lecture des zones de Textes
            '#####################
            Dim essai() As Double = {CDbl(Texta.Text), CDbl(Textb.Text), CDbl(Texth1.Text), CDbl(Textd.Text), CDbl(Textpl.Text), CDbl(Textmur.Text), CDbl(Textplutil.Text), CInt(Textnb.Text), CInt(Textflux.Text), CDbl(Textrend.Text), CInt(TextEcl.Text)}
            ' The name is stored as typed, with no check. Because it sits after the trial
            ' conversion, it is also left unchanged when a number is invalid.
            local = TextNom.Text
            a = CDbl(Texta.Text)
            b = CDbl(Textb.Text)
            h1 = CDbl(Texth1.Text)
            d = CDbl(Textd.Text)
            Uplaf = CDbl(Textpl.Text)
            Umur = CDbl(Textmur.Text)
            Uplanutile = CDbl(Textplutil.Text)
            ' These three values go through CInt again. A count larger than the Integer range
            ' raises OverflowException, which the trial above has already caught.
            nb = CInt(Textnb.Text)
            Flux = CInt(Textflux.Text)
            rend = CDbl(Textrend.Text)
            Ecl = CInt(TextEcl.Text)
            bOK = True
        Catch EX As Exception
            Dim message As String
            message = "Le format des données entrées n'est pas valide"
            ' The form's own caption is used as the title of the message box.
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
