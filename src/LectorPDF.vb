''' <summary>
''' Lee el texto de un documento PDF con PdfPig.
''' </summary>
Public Class LectorPDF

    ''' <summary>
    ''' Devuelve el texto de todas las páginas en orden, separadas por un salto de línea.
    ''' </summary>
    Public Function ReadPdfFile(path As String) As String
        Using documento As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(path)
            Return String.Join(Environment.NewLine, documento.GetPages().Select(Function(pagina) pagina.Text))
        End Using
    End Function

End Class
