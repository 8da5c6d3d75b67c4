''' <summary>
''' Holds one set of text style values: a font family, a size, a text color, a background color and
''' four independent on/off flags. Each property reads and writes its own private field directly,
''' with no validation or change notification, so keeping the values consistent is left to callers.
''' </summary>
Public Class Style_selection

    ''' <summary>
    ''' Stays Nothing until assigned, so a caller building a font from it must set it first.
    ''' </summary>
    Private _mpolice As System.Drawing.FontFamily
    ''' <summary>
    ''' Defaults to 0; the setter stores any value unchanged, including zero or negative.
    ''' </summary>
    Private _mtaille As Single
    ''' <summary>
    ''' Both colors default to Color.Empty until set.
    ''' </summary>
    Private _mcouleur As System.Drawing.Color
    Private _mcouleurfond As System.Drawing.Color

    ''' <summary>
    ''' All four flags start False, and setting one never changes another.
    ''' </summary>
    Private _mgras As Boolean
    Private _mitalic As Boolean
    Private _msouligne As Boolean
    Private _mbarre As Boolean

    Public Property police() As System.Drawing.FontFamily
        Get
            Return Me._mpolice
        End Get
        Set(ByVal value As System.Drawing.FontFamily)
            Me._mpolice = value
        End Set
    End Property

    Public Property taille() As Single
        Get
            Return Me._mtaille
        End Get
        Set(ByVal value As Single)
            Me._mtaille = value
        End Set
    End Property

    Public Property couleur() As System.Drawing.Color
        Get
            Return Me._mcouleur
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._mcouleur = value
        End Set
    End Property

    Public Property couleur_fond() As System.Drawing.Color
        Get
            Return Me._mcouleurfond
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._mcouleurfond = value
        End Set
    End Property


    Public Property gras() As Boolean
        Get
            Return Me._mgras
        End Get
        Set(ByVal value As Boolean)
            Me._mgras = value
        End Set
    End Property


    Public Property italic() As Boolean
        Get
            Return Me._mitalic
        End Get
        Set(ByVal value As Boolean)
            Me._mitalic = value
        End Set
    End Property


    Public Property souligne() As Boolean
        Get
            Return Me._msouligne
        End Get
        Set(ByVal value As Boolean)
            Me._msouligne = value
        End Set
    End Property


    Public Property barre() As Boolean
        Get
            Return Me._mbarre
        End Get
        Set(ByVal value As Boolean)
            Me._mbarre = value
        End Set
    End Property


End Class
