''' <summary>
''' Ecrit un document RTF ANSI (page de code 1252) : le texte et ses mises en forme sont
''' mémorisés, puis Generate écrit le document entier dans le TextWriter reçu par New.
''' </summary>
Public Class RtfAnsiTextWriter

    ''' <summary>
    ''' Alignement d'un paragraphe
    ''' </summary>
    Public Enum Align
        Left
        Center
    End Enum

    Private _mwriter As System.IO.TextWriter
    Private _mpolice As System.Drawing.Font
    ''' <summary>
    ''' Corps du document, entre l'en-tête et les accolades fermantes écrites par Generate.
    ''' </summary>
    Private _mcorps As New System.Text.StringBuilder
    Private _mgroupes As Integer
    Private _mgras As Boolean
    Private _msouligne As Boolean
    Private _mtaille As Single

    Public Sub New(ByVal writer As System.IO.TextWriter, ByVal police As System.Drawing.Font)
        Me._mwriter = writer
        Me._mpolice = police
        Me._mtaille = police.SizeInPoints
    End Sub

    Public Property Bold() As Boolean
        Get
            Return Me._mgras
        End Get
        Set(ByVal value As Boolean)
            Me._mgras = value
            Me._mcorps.Append(IIf(value, "\b ", "\b0 "))
        End Set
    End Property

    Public Property Underline() As Boolean
        Get
            Return Me._msouligne
        End Get
        Set(ByVal value As Boolean)
            Me._msouligne = value
            Me._mcorps.Append(IIf(value, "\ul ", "\ulnone "))
        End Set
    End Property

    ''' <summary>
    ''' Taille en points ; le RTF la note en demi-points (\fs20 pour 10 points).
    ''' </summary>
    Public Property FontSize() As Single
        Get
            Return Me._mtaille
        End Get
        Set(ByVal value As Single)
            Me._mtaille = value
            Me._mcorps.Append("\fs" & CInt(value * 2) & " ")
        End Set
    End Property

    Public Sub WriteStartGroup()
        Me._mgroupes += 1
        Me._mcorps.Append("{")
    End Sub

    ''' <summary>
    ''' Commence un paragraphe avec les réglages par défaut et l'alignement demandé.
    ''' </summary>
    Public Sub NewParagraph(ByVal alignement As Align)
        Me._mcorps.Append(IIf(alignement = Align.Center, "\pard\qc ", "\pard\ql "))
    End Sub

    Public Sub NewLine()
        Me._mcorps.Append("\par" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Ecrit le texte : \, { et } sont échappés, et les caractères au-delà de l'ASCII sont écrits
    ''' \'xx selon la page de code 1252 (\'e9 pour é).
    ''' </summary>
    Public Sub WriteString(ByVal texte As String)
        Dim ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
        For Each c As Char In texte
            If c = "\" Or c = "{" Or c = "}" Then
                Me._mcorps.Append("\" & c)
            ElseIf AscW(c) < 128 Then
                Me._mcorps.Append(c)
            Else
                Me._mcorps.Append("\'" & ansi.GetBytes(c.ToString)(0).ToString("x2"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ecrit le document : en-tête, table des polices, taille par défaut, corps, puis fermeture
    ''' des groupes restés ouverts et du document.
    ''' </summary>
    Public Sub Generate()
        Me._mwriter.Write("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 " & Me._mpolice.Name & ";}}" & vbCrLf)
        Me._mwriter.Write("\f0\fs" & CInt(Me._mpolice.SizeInPoints * 2) & " ")
        Me._mwriter.Write(Me._mcorps.ToString)
        Me._mwriter.Write(New String("}"c, Me._mgroupes + 1))
        Me._mwriter.Flush()
    End Sub

End Class
