''' <summary>
''' Ordena las filas de un ListView por la columna SortColumn: como números cuando los dos textos
''' lo son (10 va detrás de 9), si no como texto sin distinguir mayúsculas. Descending invierte el
''' orden y SortOrder.None lo deja como está.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Public Property SortColumn As Integer
    Public Property Order As SortOrder = SortOrder.None

    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Dim textoX As String = CType(x, ListViewItem).SubItems(SortColumn).Text
        Dim textoY As String = CType(y, ListViewItem).SubItems(SortColumn).Text
        Dim numX, numY As Decimal
        Dim resultado As Integer
        If Decimal.TryParse(textoX, numX) AndAlso Decimal.TryParse(textoY, numY) Then
            resultado = numX.CompareTo(numY)
        Else
            resultado = String.Compare(textoX, textoY, StringComparison.CurrentCultureIgnoreCase)
        End If
        Select Case Order
            Case SortOrder.Ascending
                Return resultado
            Case SortOrder.Descending
                Return -resultado
            Case Else
                Return 0
        End Select
    End Function
End Class
