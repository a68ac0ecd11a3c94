' Splits a precomposed Hangul syllable code point into 1-based lead and vowel indices and a
' 0-based tail index, then builds three romanizations from parallel lookup tables. The constructor
' does all the work, so the read-only properties only return values fixed at creation.
Option Strict On
Public Class QUANOZOHanJamoChar
    Private m_Tail As Integer
    Private m_Vowel As Integer
    Private m_Lead As Integer
    Private m_CodePoint As Integer

    Private m_Roman_Ro As String
    Private m_Roman_Vi As String
    Private m_Roman_Mr As String

    ''' <summary>
    ''' Only code points from 44032 to 55203 (19 leads × 21 vowels × 28 tails past 44032) are sure
    ''' to give indices inside the tables. Other values can give negative or oversized indices,
    ''' which make GetRoman throw IndexOutOfRangeException.
    ''' </summary>
    Public Sub New(ByVal JamoCodePoint As Integer)
        m_CodePoint = JamoCodePoint

        ' Each lead spans 588 code points (21 vowels × 28 tails) and each vowel spans 28, so the
        ' offset mod 28 is the tail index.
        Dim Tail As Double = (JamoCodePoint - 44032) Mod 28
        ' Removing the tail and taking mod 588 leaves vowel × 28. Dividing by 28 and adding 1
        ' makes the index 1-based, matching tables whose slot 0 is empty.
        Dim Vowel As Double = ((JamoCodePoint - 44032) - Tail) Mod 588
        Vowel = Vowel / 28
        Vowel = 1 + Vowel
        ' Example: 54620 − 44032 = 10588 gives tail 4, vowel 1 and lead 1 + 18 = 19, which the
        ' revised tables turn into "h" + "a" + "n" = "han".
        Dim Lead As Double = 1 + CInt(Fix((JamoCodePoint - 44032) / 588))
        m_Lead = CInt(Lead)
        m_Tail = CInt(Tail)
        m_Vowel = CInt(Vowel)
        ' This must follow the index assignments above, because GetRoman reads those fields.
        Call GetRoman()
    End Sub

    ''' <summary>
    ''' All three systems share index positions across their tables. Lead slot 12 is empty in each,
    ''' so that initial adds no letters, and tail 0 is empty, so an open syllable ends at its vowel.
    ''' </summary>
    Private Sub GetRoman()
        'ROMANIZATION - REVISED
        '1. Lead letter
        Dim Roman_Lead_A0() As String = _
            {"", "g", "gg", "n", "d", "dd", "r", _
            "m", "b", "bb", "s", "ss", "", "j", _
            "jj", "ch", "k", "t", "p", "h"}

        '2. Vowel letter
        Dim Roman_Vowel_A0() As String = _
            {"", "a", "ae", "ya", "yae", "eo", "e", _
            "yeo", "ye", "o", "wa", "wae", "oe", "yo", _
            "u", "weo", "we", "wi", "yu", "eu", "ui", _
            "i"}

        '3. Tail letter
        Dim Roman_Tail_A0() As String = _
            {"", "g", "gg", "gs", "n", "nj", "nh", _
            "d", "l", "lg", "lm", "lb", "ls", "lt", _
            "lp", "lh", "m", "b", "bs", "s", "ss", _
            "ng", "j", "c", "k", "t", "p", "h"}

        'MR. MCCUNE - REISCHAUER SYSTEM
        '1.Lead letter
        Dim Roman_Lead_A1() As String = _
            {"", "k", "kk", "n", "t", "tt", "r", _
            "m", "p", "pp", "s", "ss", "", "ch", _
            "tch", "ch'", "k'", "t'", "p'", "h"}

        '2. Vowel letter
        Dim Roman_Vowel_A1() As String = _
            {"", "a", "ae", "ya", "yae", "ŏ", "e", _
            "yŏ", "ye", "o", "wa", "wae", "oe", "yo", _
            "u", "wŏ", "we", "wi", "yu", "ŭ", "ŭi", _
            "i"}

        '3. Tail letter
        Dim Roman_Tail_A1() As String = _
            {"", "k", "kk", "ks", "n", "nj", "nh", _
            "t", "l", "lg", "lm", "lb", "ls", "lt'", _
            "lp'", "lh", "m", "p", "ps", "s", "ss", _
            "ng", "ch", "ch'", "k'", "t'", "p'", "h"}

        'HÀN VIỆT ROMANIZATION
        '1.Lead letter
        Dim Roman_Lead_A2() As String = _
            {"", "c", "kk", "n", "t", "tt", "r", _
            "m", "b", "bb", "s", "ss", "", "j", _
            "jj", "ch", "k", "th", "p", "h"}

        '2.Vowel letter
        Dim Roman_Vowel_A2() As String = _
            {"", "a", "ê", "ya", "yê", "ơ", "e", _
            "yơ", "ye", "ô", "wa", "wê", "oe", "yo", _
            "u", "wơ", "we", "wi", "yu", "ư", "ưi", _
            "i"}

        '3.Tail letter
        Dim Roman_Tail_A2() As String = _
            {"", "g", "gg", "gs", "n", "nj", "nh", _
            "d", "l", "lg", "lm", "lb", "ls", "lt", _
            "lp", "lh", "m", "b", "bs", "s", "ss", _
            "ng", "j", "c", "k", "t", "p", "h"}

        m_Roman_Ro = Roman_Lead_A0(m_Lead) + Roman_Vowel_A0(m_Vowel) + Roman_Tail_A0(m_Tail)
        m_Roman_Mr = Roman_Lead_A1(m_Lead) + Roman_Vowel_A1(m_Vowel) + Roman_Tail_A1(m_Tail)
        m_Roman_Vi = Roman_Lead_A2(m_Lead) + Roman_Vowel_A2(m_Vowel) + Roman_Tail_A2(m_Tail)
    End Sub

    Public ReadOnly Property Roman_Vi() As String
        Get
            Return m_Roman_Vi
        End Get
    End Property

    Public ReadOnly Property Roman_Mr() As String
        Get
            Return m_Roman_Mr
        End Get
    End Property

    Public ReadOnly Property Roman_Ro() As String
        Get
            Return m_Roman_Ro
        End Get
    End Property

    Public ReadOnly Property Tail() As Integer
        Get
            Return m_Tail
        End Get
    End Property

    Public ReadOnly Property Vowel() As Integer
        Get
            Return m_Vowel
        End Get
    End Property

    Public ReadOnly Property Lead() As Integer
        Get
            Return m_Lead
        End Get
    End Property

    Public ReadOnly Property CodePoint() As Integer
        Get
            Return m_CodePoint
        End Get
    End Property
End Class
