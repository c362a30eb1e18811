' STAND-IN for Word's automation objects (Microsoft.Office.Interop.Word). Word is a host program that
' is not to be had here and there is no COM, so this holds only the members that RepeText calls.
' Documents.Open reads the text of a .docx through DocumentFormat.OpenXml, one line per paragraph,
' and Range.Copy puts that text on the clipboard. A binary .doc cannot be read: Open throws.
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Namespace Microsoft.Office.Interop.Word

    Public Enum WdAlertLevel
        wdAlertsNone = 0
    End Enum

    Public Interface _Application
        Property DisplayAlerts As WdAlertLevel
        ReadOnly Property Documents As Documents
        Sub Quit()
    End Interface

    Public Class Application
        Implements _Application

        Public Property DisplayAlerts As WdAlertLevel Implements _Application.DisplayAlerts
        Public ReadOnly Property Documents As New Documents Implements _Application.Documents

        Public Sub Quit() Implements _Application.Quit
        End Sub
    End Class

    Public Class Documents
        Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As _Document
            Dim ruta As String = CStr(FileName)
            If Not ruta.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("El sustituto de Word solo lee documentos .docx; no puede abrir " & IO.Path.GetFileName(ruta) & ".")
            End If
            Using documento As WordprocessingDocument = WordprocessingDocument.Open(ruta, False)
                Dim parrafos = documento.MainDocumentPart.Document.Body.Descendants(Of Paragraph)().Select(Function(p) p.InnerText)
                Return New _Document(String.Join(Environment.NewLine, parrafos))
            End Using
        End Function
    End Class

    Public Class _Document
        Public ReadOnly Property Range As Range

        Public Sub New(texto As String)
            Range = New Range(texto)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Range
        Private ReadOnly texto As String

        Public Sub New(texto As String)
            Me.texto = texto
        End Sub

        ' The range of the stand-in always spans the whole document.
        Public Sub WholeStory()
        End Sub

        Public Sub Copy()
            If texto.Length = 0 Then Clipboard.Clear() Else Clipboard.SetText(texto)
        End Sub
    End Class

End Namespace
