' Declares the option enumerations and the match-record structure used by the repeText form.
Partial Public Class repeText
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backed by Byte, so each value fits in one byte; the members are numbered explicitly from
    ''' zero.
    ''' </summary>
    Public Enum ModoRepes As Byte
        Exacto = 0
        Frases = 1
        Empiece = 2
        Termina = 3
    End Enum

    Public Enum TipoBusqueda
        Contiene = 0
        Exacta = 1
        Frases = 2
        Empiece = 3
        Terminacion = 4
        Regex = 5
        VariasPalabras = 6
        Aproximada = 7
    End Enum

    ''' <summary>
    ''' Holds one match as a start index and length, optionally tagged with an item number.
    ''' </summary>
    Private Structure Resultado
        Public Sub New(valorNumItem As Integer, valorIndex As Integer, valorLength As Integer)
            Me.NumItem = valorNumItem
            Me.Index = valorIndex
            Me.Length = valorLength
        End Sub

        ''' <summary>
        ''' With this constructor, NumItem keeps its default value of zero.
        ''' </summary>
        Public Sub New(valorIndex As Integer, valorLength As Integer)
            Me.Index = valorIndex
            Me.Length = valorLength
        End Sub

        Public Property NumItem As Integer
        Public Property Index As Integer
        Public Property Length As Integer

    End Structure

End Class
