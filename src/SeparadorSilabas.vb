' Splits a Spanish word into syllables and finds its stressed syllable and stressed vowel, all
' computed once from the constructor. CalculaSilabas walks the lowercased word and records where
' each syllable starts. Ataque then consumes the onset, Nucleo the vowel group and Coda the
' closing consonants, and each returns the index just past its part. Nucleo also records written
' accents in letraTildada and encTonica, which fix the stressed syllable; without an accent, the
' ending rules in CalculaSilabas choose it. PosVocalTonica later reruns Ataque and Nucleo on the
' stressed syllable and relies on lonPal from that pass.
Option Explicit On
Option Strict On


Public Class SeparadorSilabas
    Private Const MAX_SILABAS As Integer = 20 ' Máximo número de sílabas
    ''' <summary>
    ''' lonPal is the lowercased word's length and bounds every index in Ataque, Nucleo and Coda;
    ''' m_silabatonica is the 1-based number of the stressed syllable, 0 until one is chosen.
    ''' </summary>
    Private lonPal, m_numSilabas, m_silabatonica As Integer
    ''' <summary>
    ''' Set by Nucleo when a nucleus holds a written accent; only the first such syllable becomes
    ''' m_silabatonica.
    ''' </summary>
    Private encTonica As Boolean
    ''' <summary>
    ''' Index of the accented vowel last seen by Nucleo, or -1 when the word has none, so a later
    ''' accent overwrites an earlier one.
    ''' </summary>
    Private letraTildada As Integer ' Marca donde hay una tilde
    Private m_palabra As String
    ''' <summary>
    ''' Start index of each syllable in order, one entry per counted syllable.
    ''' </summary>
    Private m_posiciones As New List(Of Integer)

    'Constructor por palabra
    Public Sub New(ByVal palabra As String)
        ' The field must be set before Calcular, because CalculaSilabas reads m_palabra; a Nothing
        ' word fails in ToLower.
        m_palabra = palabra
        Calcular(palabra)
    End Sub


    'propiedad posiciones de sílaba
    Public ReadOnly Property PosicionSilabas As List(Of Integer)
        Get
            ' Returns the list itself, so a caller that changes it also changes what
            ' PosSilabaTonica returns.
            Return m_posiciones
        End Get
    End Property

    'propiedad posición de la sílaba tónica
    Public ReadOnly Property PosSilabaTonica As Integer
        Get
            ' Turns the 1-based syllable number into its start index; an empty word has no
            ' syllables, the index is -1 and the list access throws.
            Return m_posiciones(m_silabatonica - 1)
        End Get
    End Property

    'propiedad sílabas
    Public ReadOnly Property NumSilabas As Integer
        Get
            Return m_numSilabas
        End Get
    End Property

    'propiedad palabra
    Public ReadOnly Property Palabra As String
        Get
            Return m_palabra
        End Get
    End Property

    'Propiedad vocal tónica de la sílaba tónica
    Public ReadOnly Property PosVocalTonica As Integer
        Get
            Dim indVocal As Integer

            ' Acento escrito
            If letraTildada > -1 Then
                ' A written accent wins outright, with the index found during the constructor's
                ' pass.
                Return letraTildada
            End If

            'Localiza inicio de sílaba(ataque y núcleo)
            Dim sIni As Integer = Ataque(m_palabra.ToLower, PosSilabaTonica)
            Dim sFin As Integer = Nucleo(m_palabra.ToLower, sIni)

            ' Búsqueda de vocal fuerte
            If sFin > sIni Then
                Dim letra As Char
                ' The first strong vowel in the nucleus takes the stress, the e at 3 in "cohete".
                For indVocal = sIni To sFin - 1
                    letra = m_palabra(indVocal)
                    If VocalFuerte(letra) Then Return indVocal
                Next
            End If

            ' With only weak vowels, as in "fui", the nucleus spans 1 to 2 and the i at 2 is
            ' returned.
            Return sFin - 1 ' Última vocal del núcleo
        End Get
    End Property

    Private Function TieneTilde(ByVal c As Char) As Boolean
        ' True only for the five lowercase vowels with an acute accent; grave and uppercase forms
        ' give False.
        If ("áéíóú").IndexOf(c) <> -1 Then
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub Calcular(ByVal palabra As String)
        CalculaSilabas()
    End Sub


    Private Shared Function VocalFuerte(ByVal c As Char) As Boolean
        Select Case c
            ' Counts a, e and o, and every vowel with an acute or grave accent, í and ú included,
            ' as strong in either case.
            Case "a"c, "A"c, "e"c, "E"c, "o"c, "O"c, "á"c, "Á"c, "é"c, "É"c, "í"c, "Í"c, "ó"c, "Ó"c, "ú"c, "Ú"c, "à"c, "À"c, "è"c, "È"c, "ì"c, "Ì"c, "ò"c, "Ò"c, "ù"c, "Ù"c
                Return True
            Case Else
                Return False
        End Select
    End Function


    Public Shared Function esConsonante(ByVal c As Char) As Boolean
        If VocalFuerte(c) Then
            Return False
        End If

        ' Anything that is not a vowel counts as a consonant, including y, digits and punctuation.
        Select Case c
            Case "i"c, "I"c, "u"c, "U"c, "ü"c, "Ü"c
                Return False
            Case Else
                Return True
        End Select
    End Function


    'es hiato
    Private Function Hiato() As Boolean
        ' Needs letraTildada to be at least 0, since it indexes the word; reports a hiatus when
        ' that letter is an accented í or ú next to a strong vowel, except straight after qu.
        Dim letra As Char = m_palabra(letraTildada)

        'si hay qu se asume que no hay hiato
        If letraTildada > 1 AndAlso m_palabra(letraTildada - 1) = "u"c AndAlso m_palabra(letraTildada - 2) = "q"c Then
            Return False '  Qu
        End If

        'buscando hiatos
        If letra = "í"c OrElse letra = "ì"c OrElse letra = "ú"c OrElse letra = "ù"c Then
            If letraTildada > 0 AndAlso VocalFuerte(m_palabra(letraTildada - 1)) Then
                Return True
            End If
            If letraTildada < lonPal - 1 AndAlso VocalFuerte(m_palabra(letraTildada + 1)) Then
                Return True
            End If
        End If
        Return False
    End Function


    Private Function Ataque(ByVal pal As String, ByVal pos As Integer) As Integer
        ' Starting from a vowel means the qu and gu checks cannot fire when the syllable has no
        ' leading consonant.
        Dim letraAnt = "a"c
        ' Consonants are skipped up to the first vowel or y, which Nucleo handles.
        While pos < lonPal AndAlso esConsonante(pal(pos)) AndAlso pal(pos) <> "y"c
            letraAnt = pal(pos)
            pos += 1
        End While

        ' The bound leaves room to read pal(pos + 1) in the gu case.
        If pos < lonPal - 1 Then
            ' After q the u joins the onset, as in "que"; after g only before e or i, so "agua"
            ' leaves the u to the nucleus and splits a|gua.
            If pal(pos) = "u"c Then
                If letraAnt = "q"c Then 'Qu
                    pos += 1 ' Ataque qu
                ElseIf letraAnt = "g"c Then 'Gu
                    Select Case pal(pos + 1)
                        Case "e"c, "é"c, "i"c, "í"c
                            pos += 1
                    End Select
                End If

            ElseIf pal(pos) = "ü"c OrElse pal(pos) = "Ü"c Then
                ' After g a ü always joins the onset, so the next vowel becomes the nucleus.
                If letraAnt = "g"c Then 'Gü
                    pos += 1

                End If
            End If


        End If

        Return pos
    End Function


    ' Vocales : fuertes abiertas ( a e o )
    ' y cerradas ( i, u ), con o sin tilde
    Private Function Nucleo(ByVal pal As String, ByVal pos As Integer) As Integer
        ' vocFuer records the first vowel, 0 for strong and 2 for a plain i or u, and decides
        ' whether a second vowel joins this nucleus.
        Dim vocFuer As Integer = 0
        Dim hayH As Boolean = False

        If pos >= lonPal Then Return pos
        ' A y passed on by Ataque is stepped over before the vowel, as in "yo".
        If pal(pos) = "y"c Then pos += 1

        'Primera vocal
        If pos < lonPal Then
            Dim vocalActual As Char = pal(pos)
            Select Case vocalActual

                Case "a"c, "e"c, "o"c, "A"c, "E"c, "O"c
                    vocFuer = 0 : pos += 1

                Case "À"c, "Á"c, "È"c, "É"c, "Ò"c, "Ó"c, "à"c, "á"c, "è"c, "é"c, "ò"c, "ó"c
                    letraTildada = pos
                    encTonica = True
                    vocFuer = 0
                    pos += 1

                ' An accented í or ú, or ü, is the whole nucleus, so "día" splits dí|a.
                Case "í"c, "ì"c, "ú"c, "ù"c, "Í"c, "Ì"c, "Ú"c, "Ù"c, "ü"c, "Ü"c
                    letraTildada = pos
                    vocFuer = 1
                    pos += 1
                    encTonica = True
                    Return pos

                Case "i"c, "I"c, "u"c, "U"c
                    vocFuer = 2
                    pos += 1

            End Select
        End If
        ' Validando.... Segundo elemento
        hayH = False
        ' An h between vowels is taken tentatively and given back when the next vowel starts a new
        ' syllable.
        If pos < lonPal AndAlso pal(pos) = "h"c Then
            pos += 1
            hayH = True
        End If

        If pos < lonPal Then
            Select Case pal(pos)
                Case "À"c, "Á"c, "È"c, "É"c, "Ò"c, "Ó"c, "à"c, "á"c, "è"c, "é"c, "ò"c, "ó"c
                    letraTildada = pos
                    If vocFuer <> 0 Then encTonica = True

                    ' Two strong vowels are split, and a consumed h goes with the second: "cohete"
                    ' ends its first nucleus at 2, before "he".
                    If vocFuer = 0 Then
                        If hayH Then pos -= 1
                        Return pos
                    Else
                        pos += 1
                    End If

                Case "a"c, "e"c, "o"c, "A"c, "E"c, "O"c
                    If vocFuer = 0 Then
                        If hayH Then pos -= 1
                        Return pos
                    Else
                        pos += 1
                    End If


                Case "í"c, "ì"c, "ú"c, "ù"c, "Í"c, "Ì"c, "Ú"c, "Ù"c
                    letraTildada = pos
                    ' After a weak vowel the accented í or ú stays in this nucleus; after a strong
                    ' one it starts the next syllable, as in "oí".
                    If vocFuer <> 0 Then
                        encTonica = True
                        pos += 1
                    ElseIf hayH Then
                        'no hay sílaba, ni vocal abierta y hay una h
                        pos -= 1 : End If
                    Return pos

                Case "i"c, "I"c, "u"c, "U"c, "ü"c, "Ü"c
                    ' A weak vowel followed by another vowel is left to the next syllable;
                    ' otherwise it closes a diphthong, as in ai|re, unless it repeats the previous
                    ' letter, so "chiita" splits chi|i|ta.
                    If pos < lonPal - 1 AndAlso Not esConsonante(pal(pos + 1)) Then
                        If pal(pos - 1) = "h"c Then pos -= 1
                        Return pos
                    Else
                        If pal(pos) <> pal(pos - 1) Then
                            pos += 1
                        End If
                        Return pos
                    End If
            End Select
        End If ' (pos < lonPal)
        ' A third weak vowel closes a triphthong, so "guau" stays one syllable.
        If pos < lonPal Then
            Select Case pal(pos)
                Case "i"c, "u"c
                    pos += 1
                    Return pos
            End Select
        End If
        Return pos
    End Function


    Private Function Coda(ByVal pal As String, ByVal pos As Integer) As Integer
        ' Returns where the next syllable begins; nothing is taken at the word end or before a
        ' vowel.
        If pos >= lonPal OrElse Not esConsonante(pal(pos)) Then
            Return pos
        End If

        ' A lone final consonant closes the syllable; a single consonant between vowels goes to
        ' the next one.
        If pos = lonPal - 1 Then 'Último caracter
            pos += 1
            Return pos
        ElseIf Not esConsonante(pal(pos + 1)) Then
            Return pos ' No hay coda
        Else
            Dim c1 As Char = pal(pos)
            Dim c2 As Char = pal(pos + 1)
            If pos < lonPal - 2 Then

                Dim c3 As Char = pal(pos + 2)
                ' Before a vowel, ll, ch, rr and a stop or f with l or r stay together in the next
                ' onset, so "habla" splits ha|bla; otherwise c1 closes this syllable, as in
                ' car|ta.
                If Not esConsonante(c3) Then    'caso sons-que
                    If c1 = "l"c AndAlso c2 = "l"c Then Return pos
                    If c1 = "c"c AndAlso c2 = "h"c Then Return pos
                    If c1 = "r"c AndAlso c2 = "r"c Then Return pos
                    ' An h after another consonant starts the next syllable: "anhelo" splits
                    ' an|he|lo.
                    If c1 <> "s"c AndAlso c1 <> "r"c AndAlso c2 = "h"c Then Return pos + 1

                    If c2 = "y"c Then
                        If c1 = "s"c OrElse c1 = "l"c OrElse c1 = "r"c OrElse c1 = "n"c _
                            OrElse c1 = "c"c Then Return pos + 1
                        pos += 1
                        Return pos
                    End If

                    Select Case c1
                        Case "b"c, "v"c, "c"c, "k"c, "f"c, "g"c, "p"c, "t"c
                            If c2 = "l"c Then Return pos
                    End Select

                    Select Case c1
                        Case "b"c, "v"c, "c"c, "d"c, "k"c, "f"c, "g"c, "p"c, "t"c
                            If c2 = "r"c Then Return pos
                    End Select
                    pos += 1
                    Return pos
                End If

                'Tres consonantes al final de la palabra
                If pos + 3 = lonPal Then
                    If c2 = "y"c Then
                        If c1 = "s"c OrElse c1 = "l"c OrElse c1 = "r"c OrElse c1 = "n"c _
                            OrElse c1 = "c"c Then Return pos
                    End If
                    If c3 = "y"c Then
                        pos += 1
                    Else
                        pos += 3
                    End If
                    Return pos
                End If
                ' hay antes de la y y las líquidas
                If c2 = "y"c Then
                    If c1 = "s"c OrElse c1 = "l"c OrElse c1 = "r"c OrElse c1 = "n"c _
                        OrElse c1 = "c"c Then Return pos
                    pos += 1
                    Return pos
                End If
                'grupos que no inician sílaba
                If (c2 = "p"c AndAlso c3 = "t"c) OrElse (c2 = "c"c AndAlso c3 = "t"c) OrElse (c2 = "c"c AndAlso c3 = "n"c) OrElse (c2 = "p"c AndAlso c3 = "s"c) OrElse (c2 = "m"c AndAlso c3 = "n"c) OrElse (c2 = "g"c AndAlso c3 = "n"c) OrElse (c2 = "f"c AndAlso c3 = "t"c) OrElse (c2 = "p"c AndAlso c3 = "n"c) OrElse (c2 = "c"c AndAlso c3 = "z"c) OrElse (c2 = "t"c AndAlso c3 = "s"c) Then
                    ' For these pairs only c1 stays in this syllable.
                    pos += 1
                    Return pos
                End If
                ' Before l or r, c2 starts the next syllable, as in hom|bre; otherwise c1 and c2
                ' both close this one, as in abs|trac|to, unless c2 and c3 are ch or c3 is y.
                Select Case c3
                    Case "l"c, "r"c
                        pos += 1

                    Case Else
                        If (c2 <> "c"c OrElse c3 <> "h"c) AndAlso c3 <> "y"c Then
                            pos += 2
                        Else
                            pos += 1
                        End If

                End Select
            Else
                ' Two final consonants both close the syllable, as in "bíceps", unless the second
                ' is y.
                If c2 = "y"c Then
                    Return pos
                End If
                pos += 2
            End If

            'pasa coda
        End If

        Return pos
    End Function


    Private Sub CalculaSilabas()
        ' The rules test only lowercase letters; PosVocalTonica maps the indexes back onto
        ' m_palabra.
        Dim pal As String = m_palabra.ToLower

        PosicionSilabas.Clear() 'Efectua una limpieza del contenedor

        lonPal = pal.Length
        encTonica = False
        m_silabatonica = 0
        m_numSilabas = 0
        ' -1 is the marker for no accent, which PosVocalTonica tests.
        letraTildada = -1
        'Recorre la palabra hasta el final
        Dim pos As Integer = 0
        ' Ataque consumes consonants and Nucleo the vowel or y that stops them, so each pass moves
        ' pos forward and the loop ends.
        While pos < lonPal
            ' The counter is also the number of the syllable being built, copied into
            ' m_silabatonica after the first pass whose nucleus set encTonica.
            m_numSilabas += 1

            PosicionSilabas.Add(pos)

            pos = Ataque(pal, pos)
            pos = Nucleo(pal, pos)
            pos = Coda(pal, pos)

            ' llega a tonica y le pone nro
            If (encTonica AndAlso m_silabatonica = 0) Then m_silabatonica = NumSilabas
        End While

        'Si no tiene tilde
        If Not encTonica Then

            ' A single syllable takes the stress itself; an empty word keeps 0.
            If NumSilabas < 2 Then
                m_silabatonica = NumSilabas
            Else
                ' 2 sílabas o más
                Dim c As Char = pal(lonPal - 1)
                ' Two or more syllables mean at least two characters, so lonPal - 2 is in range.
                Dim c2 As Char = pal(lonPal - 2)
                ' Without an accent, endings in a vowel, n, or s after a vowel stress the
                ' penultimate, e.g. "examen" gives 2 of 3; others, y among them, the last, e.g.
                ' "reloj" gives 2 of 2.
                If Not esConsonante(c) OrElse c = "n"c OrElse (c = "s"c AndAlso Not esConsonante(c2)) Then
                    m_silabatonica = NumSilabas - 1
                Else
                    m_silabatonica = NumSilabas
                End If
            End If
        End If

    End Sub
End Class
