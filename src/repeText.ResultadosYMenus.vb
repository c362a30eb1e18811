' Backs the main text-analysis form: it finds matches in allTexto, lists each one with its
' surrounding text, computes text statistics and charts, tracks background highlights in rtb, and
' handles the menu, keyboard and tooltip events. Busca turns the user's text and search option
' into a pattern and returns its matches. RellenaPanelOcurrencias turns one match into a clickable
' row in PnlOcurrencias, and clicking a row moves the caret in rtb to that text. Every highlight
' put on rtb is recorded in dictHighlighted by start index, so BorrarHighlights can undo them all.
' Each edit made from the menus calls BorraResultados, which uses the TextoAlterado flag to clear
' results only once.
Imports System.IO 'StreamReader
Imports System.Text.RegularExpressions 'Funciones de expresiones regulares
Imports System.Windows.Forms.DataVisualization.Charting 'Gráficos de estadísticas


Partial Public Class repeText
    Inherits System.Windows.Forms.Form

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '   Métodos relacionados con los resultados que se van encontrando
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================

#Region "Resultados"

    ''' <summary>
    ''' Builds one occurrence row for match m and places it t pixels down inside PnlOcurrencias. The
    ''' row shows up to 40 characters on each side of the match. m's indices are applied to
    ''' rtb.Text, so m must come from matching the same text that rtb shows.
    ''' </summary>
    Private Sub RellenaPanelOcurrencias(m As Match, t As Integer)
        'Rellena el panel de ocurrencias
        Dim c As Integer = 40
        Dim resultado As String

        ' Limits the left context to the start of the text: a match at index 12 gets only 12
        ' characters before it.
        If m.Index < c Then
            c = m.Index
        End If
        ' first holds the left context followed by the matched text itself.
        Dim first As String = rtb.Text.Substring(m.Index - c, c) & rtb.Text.Substring(m.Index, m.Length)
        ' The right side reuses c, so it is never longer than the left side. Example: text length
        ' 30, match at 10 with length 4. The left clamp sets c to 10; 30 < 10+4+10 is false, so
        ' the right context is characters 14 to 23.
        If rtb.Text.Length < m.Index + m.Value.Length + c Then
            c = rtb.Text.Length - m.Index - m.Value.Length
        End If
        Dim last As String = rtb.Text.Substring(m.Index + m.Length, c)
        resultado = first & last

        'Panel que contiene la ocurrencias        
        Dim pnlCont As New Panel()
        ' The row spans the panel's width between its margins and keeps a fixed height of 36. Its
        ' right anchor lets it stretch when the panel is resized.
        pnlCont.Width = PnlOcurrencias.Width - PnlOcurrencias.Margin.Left - PnlOcurrencias.Margin.Right
        pnlCont.Height = 36
        pnlCont.Location = New Point(PnlOcurrencias.Margin.Left, t)
        pnlCont.BorderStyle = BorderStyle.FixedSingle
        pnlCont.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

        ' The field is replaced for each row. The AddHandler calls keep each row's handlers
        ' attached after the field moves on to the next row. Those handlers act on sender, never
        ' on the field.
        rtbOcurrencias = New RichTextBox
        rtbOcurrencias.BorderStyle = BorderStyle.None
        rtbOcurrencias.Dock = DockStyle.Fill
        rtbOcurrencias.BackColor = Color.AliceBlue

        'Borramos las palabras comidas
        resultado = Regex.Replace(resultado, "^.*?\b\w*\b\s", "") 'Primera palabra
        ' Removes a trailing space and the word after it: "casa roja pe" becomes "casa roja".
        resultado = Regex.Replace(resultado, "\b\s\w*\z", "") 'Última palabra

        'Añadimos el texto al control
        rtbOcurrencias.Text = resultado
        ' Read-only, with an arrow cursor and no scrollbars, so the row acts like a clickable
        ' label rather than an editor.
        rtbOcurrencias.ReadOnly = True
        rtbOcurrencias.Cursor = Cursors.Arrow
        rtbOcurrencias.ScrollBars = RichTextBoxScrollBars.None
        rtbOcurrencias.ForeColor = Color.DarkBlue
        rtbOcurrencias.AutoWordSelection = False

        'Manejadores para que se pueda clicar y tenga componente visual con el click del ratón
        AddHandler rtbOcurrencias.Click, AddressOf rtbOcurrencias_click
        AddHandler rtbOcurrencias.MouseEnter, AddressOf rtbOcurrencias_MouseEnter
        AddHandler rtbOcurrencias.MouseLeave, AddressOf rtbOcurrencias_MouseLeave

        pnlCont.Controls.Add(rtbOcurrencias)
        ' The row is placed at the position computed above; it does not flow after the controls
        ' already in the panel.
        PnlOcurrencias.Controls.Add(pnlCont)

        'Marcamos en negrita la palabra encontrada anteriormente
        Dim palabraABuscar As String = rtb.Text.Substring(m.Index, m.Length)
        ' Find returns the first occurrence in the row's text. If the same word also appears
        ' earlier in the left context, that earlier copy is the one made bold.
        Dim index As Integer = rtbOcurrencias.Find(palabraABuscar)
        ' Find returns -1 when the text is not present, and no bold is applied then.
        If index >= 0 Then
            rtbOcurrencias.Select(index, m.Length)
            rtbOcurrencias.SelectionFont = New Font(rtbOcurrencias.Font, FontStyle.Bold)
        End If

    End Sub
    ''' <summary>
    ''' Escapes the row's whole text so it is matched literally. The caret then goes to its first
    ''' occurrence in rtb. If there is no match, Index is 0 and the caret goes to the start of the
    ''' text.
    ''' </summary>
    Private Sub rtbOcurrencias_click(sender As Object, e As EventArgs) Handles rtbOcurrencias.Click
        Dim r As New Regex(Regex.Escape(CType(sender, RichTextBox).Text))
        Dim punto As Integer = r.Match(rtb.Text).Index
        rtb.Select(punto, 0)
        rtb.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' The hover colour is undone on leave by restoring the same AliceBlue the row was created
    ''' with.
    ''' </summary>
    Private Sub rtbOcurrencias_MouseEnter(sender As Object, e As EventArgs) Handles rtbOcurrencias.MouseEnter
        CType(sender, RichTextBox).BackColor = Color.MistyRose
    End Sub
    Private Sub rtbOcurrencias_MouseLeave(sender As Object, e As EventArgs) Handles rtbOcurrencias.MouseLeave
        CType(sender, RichTextBox).BackColor = Color.AliceBlue
    End Sub


#End Region

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '   Métodos relacionados con las búsquedas
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================

#Region "Búsquedas"
    ''' <summary>
    ''' Pressing Enter in the search box runs exactly what the Buscar button runs.
    ''' </summary>
    Private Sub tbBusqueda_KeyUp(sender As Object, e As KeyEventArgs) Handles tbBusqueda.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnBusca_Click(btnBusca, New EventArgs())
        End If

    End Sub
    ''' <summary>
    ''' Highlights and rows from an earlier search no longer match a new option, so both are dropped
    ''' together.
    ''' </summary>
    Private Sub CambioOpcionBusqueda()
        BorrarHighlights()
        PnlOcurrencias.Controls.Clear()

    End Sub

    ''' <summary>
    ''' Fills the statistics labels and charts from allTexto. The progress bar first moves in fixed
    ''' steps out of 100, then is rescaled to one step per paragraph or per sequence.
    ''' </summary>
    Private Sub BuscaEstadisticas()
        'Calcula las estadísticas del texto y rellena las etiquetas y los gráficos
        Dim longMaxima As Integer = 0
        InicializaBarraDeProgreso(100)
        Dim resultados As MatchCollection
        Dim numAlfanumericos, numPalabras As Integer
        Dim palabra As String
        Dim dictPalabras As Dictionary(Of String, Integer)

        ' Counts every character, including spaces and line breaks. "N0" adds thousands separators
        ' for the current culture.
        lblNumCaracteres.Text = allTexto.Length.ToString("N0")
        BarraDeProgreso.Value = 2

        'Caracteres alfanuméricos
        resultados = Regex.Matches(allTexto, "\w")
        ' \w counts letters, digits and underscores, accented letters included.
        numAlfanumericos = resultados.Count
        lblAlfanumericos.Text = numAlfanumericos.ToString("N0")
        BarraDeProgreso.Value = 4

        'Palabras
        resultados = Regex.Matches(allTexto, "\b\w+\b")
        ' A word is a maximal run of \w characters, so "don't" counts as two words.
        numPalabras = resultados.Count
        lblNumPalabras.Text = numPalabras.ToString("N0")

        'Palabras distintas
        dictPalabras = New Dictionary(Of String, Integer)
        ' The dictionary serves only as a set; its values are never read. Keys are compared by
        ' case, so "Casa" and "casa" count as two distinct words.
        For i As Integer = 0 To resultados.Count - 1
            palabra = resultados(i).Value
            If Not dictPalabras.ContainsKey(palabra) Then
                dictPalabras.Add(palabra, 0)
            End If
        Next
        lblNumPalabrasDistintas.Text = dictPalabras.Count.ToString()

        ' Paragraph and sequence analysis runs only for text that was not loaded through the PDF
        ' reader.
        If Not EsPDF Then
            'Párrafos
            BarraDeProgreso.Value = 6
            ' "." does not match a newline, so each paragraph is a run of non-newline characters
            ' plus its newline or the end of the text. Blank lines produce no match: "a\n\nb"
            ' gives "a\n" and "b", which is 2 paragraphs.
            resultados = Regex.Matches(allTexto, ".+?(\n|\z)")
            Dim numParrafos As Integer = resultados.Count
            lblNumParrafos.Text = numParrafos.ToString("N0")
            BarraDeProgreso.Value = 8
            Dim masLarga As Match = Nothing
            Dim palabrasMasLarga As MatchCollection
            If numParrafos > 0 Then
                ' Math.Round rounds halves to even: 10 words in 4 paragraphs gives 2.5, which
                ' shows as "2".
                Dim media As Double = numPalabras / numParrafos
                lblLongParrafos.Text = Math.Round(media).ToString() & " palabras / párrafo"
                BarraDeProgreso.Value = 10
                Dim serieParrafos As New Series()
                ' The bar is rescaled so that one PerformStep per paragraph fills it by the end of
                ' the loop.
                BarraDeProgreso.Maximum = resultados.Count
                For Each parrafo As Match In resultados
                    BarraDeProgreso.PerformStep()
                    Dim punto As New DataPoint()
                    ' X is the paragraph's start offset and Y is its length, including its
                    ' newline, so the chart shows length along the text.
                    punto.SetValueXY(parrafo.Index, parrafo.Length)
                    serieParrafos.Points.Add(punto)
                    ' The strict comparison keeps the first of several equally long paragraphs.
                    If parrafo.Length > longMaxima Then
                        longMaxima = parrafo.Length
                        masLarga = parrafo
                    End If
                Next
                ' masLarga is set by now: every match has at least one character and longMaxima
                ' started at 0.
                txtParrafoLargo.Text = masLarga.Value
                palabrasMasLarga = Regex.Matches(masLarga.Value, "\b\w+\b")
                lblParrafoLargo.Text = masLarga.Length & " caracteres; " & palabrasMasLarga.Count & " palabras"
                ' Old series are removed first, so running the statistics again does not stack
                ' lines.
                ChartLongitudParrafos.Series.Clear()
                ' With the label interval equal to the longest length, the Y axis shows labels
                ' only at 0 and at the maximum.
                ChartLongitudParrafos.ChartAreas(0).AxisY.LabelStyle.Interval = masLarga.Length
                ChartLongitudParrafos.Series.Add(serieParrafos)
                ChartLongitudParrafos.Visible = True
            Else
                lblLongParrafos.Text = "No hay párrafos"
                lblParrafoLargo.Text = "No hay ningún párrafo"
            End If

            'Secuencias (frases separadas por signos de puntuación)
            resultados = Regex.Matches(allTexto, ".+?([\.+\?\n:…;!]|\z)")
            If resultados.Count > 0 Then
                ' Resets the longest-match tracking left over from the paragraph pass.
                longMaxima = 0
                masLarga = Nothing
                BarraDeProgreso.Maximum = resultados.Count
                Dim serieSecuencias As New Series()
                For Each secuencia As Match In resultados
                    BarraDeProgreso.PerformStep()
                    Dim punto As New DataPoint()
                    punto.SetValueXY(secuencia.Index, secuencia.Length)
                    serieSecuencias.Points.Add(punto)
                    If secuencia.Length > longMaxima Then
                        longMaxima = secuencia.Length
                        masLarga = secuencia
                    End If
                Next
                txtSecuenciaMasLarga.Text = masLarga.Value
                palabrasMasLarga = Regex.Matches(masLarga.Value, "\b\w+\b")
                lblSecuenciaLarga.Text = masLarga.Length & " caracteres; " & palabrasMasLarga.Count & " palabras"
                ChartLongitudSecuencias.Series.Clear()
                ChartLongitudSecuencias.ChartAreas(0).AxisY.LabelStyle.Interval = masLarga.Length
                ChartLongitudSecuencias.Series.Add(serieSecuencias)
                ChartLongitudSecuencias.Visible = True
            Else
                lblSecuenciaLarga.Text = "No hay secuencias"
            End If
        End If
        ' Hidden in every path, including PDF text and texts with no paragraphs.
        BarraDeProgreso.Visible = False

    End Sub

    ''' <summary>
    ''' Builds a pattern from the user's text and option and runs it on allTexto, matching case
    ''' exactly. Options that are not listed, and malformed patterns, give an empty collection
    ''' rather than Nothing.
    ''' </summary>
    Private Function Busca(txtABuscar As String, opcion As TipoBusqueda) As MatchCollection
        'devuelve un MatchCollection con el resultado de busqueda de txtABuscar formado por expresiones regulares
        Dim exp As String = String.Empty
        ' Escaped text is matched literally. The Regex option and the two list-based options below
        ' work from the raw text instead.
        Dim txt As String = Regex.Escape(txtABuscar)
        'La cadena de búsqueda es 'allTexto'


        If opcion = TipoBusqueda.Empiece Then
            'La búsqueda es palabras que comienzan por 'txtABuscar' y tienen más caracteres
            exp = "(?<secuencia>\b" & txt & ")\w{" & OffsetEmpiece & ",}\b"
        ElseIf opcion = TipoBusqueda.Terminacion Then
            'La búsqueda es palabras que terminan por 'txtABuscar' y tienen más caracteres
            exp = "\b\w{" & OffsetTermina & ",}(?<secuencia>" & txt & "\b)"
        ElseIf opcion = TipoBusqueda.Exacta Then
            ' With \b on both sides, only whole words match: "niño" does not match inside "niños".
            exp = "(\b" & txt & "\b)"
        ElseIf opcion = TipoBusqueda.Frases Then
            ' Same pattern as Exacta. A phrase's spaces are escaped with the rest of the text, so
            ' the phrase is matched word for word.
            exp = "(\b" & txt & "\b)"
        ElseIf opcion = TipoBusqueda.Contiene Then
            ' No boundaries, so "sol" is found inside "soldado".
            exp = "(" & txt & ")"
        ElseIf opcion = TipoBusqueda.Regex Then
            ' The user's pattern is used unescaped. A malformed pattern makes the Regex
            ' constructor throw ArgumentException, which is caught below.
            exp = "(" & txtABuscar & ")"
        ElseIf opcion = TipoBusqueda.VariasPalabras Then
            ' Each comma-separated word, without the spaces around it, is one alternative.
            exp = "(" & String.Join("|", txtABuscar.Split(","c).Select(Function(p) Regex.Escape(p.Trim()))) & ")"
        ElseIf opcion = TipoBusqueda.Aproximada Then
            ' The word without its gender and number ending, followed by any such ending: "niño"
            ' finds niño, niña, niños and niñas, and "actor" finds actor, actora and actores.
            exp = "(\b" & Regex.Escape(Regex.Replace(txtABuscar, "([aoe]?s|[aoe])$", "")) & "([aoe]s?|es)?\b)"
        End If


        ' Only building the Regex can throw here; the match collection is returned without being
        ' enumerated.
        Try
            If Not String.IsNullOrEmpty(exp) Then
                Dim reg As New Regex(exp)
                Return reg.Matches(allTexto)
            Else
                ' Callers get a collection with Count 0, never Nothing, so they can loop over it
                ' without a check.
                Return Regex.Matches(String.Empty, "a") 'No hace nada, porque no hay búsqueda        
            End If

        Catch ex As ArgumentException
            'Se quita el parámetro es que es una Regex mal formada
            Return Regex.Matches(String.Empty, "a")

        End Try

    End Function
    'Borra los resultados obtenidos anteriormente
    Private Sub BorraResultados()
        ' Runs the clearing only on the first call after TextoAlterado has been set back to False.
        ' Repeated edits then cost nothing until something resets the flag.
        If TextoAlterado = False Then
            mc = Nothing
            dictResults.Clear()
            dictResultsRimas.Clear()
            lvRepes.Items.Clear()
            lvRimas.Items.Clear()
            lblTruncado.Text = ""
            PnlOcurrencias.Controls.Clear()

            ' "?" marks each statistic as out of date until BuscaEstadisticas runs again.
            lblNumCaracteres.Text = "?"
            lblNumParrafos.Text = "?"
            lblNumPalabras.Text = "?"
            lblNumPalabrasDistintas.Text = "?"
            lblLongParrafos.Text = "?"
            lblAlfanumericos.Text = "?"

            lblParrafoLargo.Text = "?"
            txtParrafoLargo.Text = ""
            lblSecuenciaLarga.Text = "?"
            txtSecuenciaMasLarga.Text = ""

            ' BuscaEstadisticas adds the series back and shows the charts again.
            ChartLongitudParrafos.Visible = False
            ChartLongitudParrafos.Series.Clear()
            ChartLongitudSecuencias.Visible = False
            ChartLongitudSecuencias.Series.Clear()
            BorrarHighlights()
        End If
        TextoAlterado = True 'Ha cambiado el texto, pero no se han borrado los contadores

    End Sub

#End Region

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '   Métodos auxiliares de la aplicación
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================

#Region "Métodos auxiliares"

    ''' <summary>
    ''' Removes every recorded highlight without changing the user's view or selection. h is the
    ''' first character visible at the box's top-left corner and is used to restore the scroll
    ''' position.
    ''' </summary>
    Private Sub BorrarHighlights()
        ' Borra todos los highlights del rtb principal
        ' Se usa para que al borrar un texto no queden residuos de coloreado
        Dim h As Integer = rtb.GetCharIndexFromPosition(New Point(3, 3))

        Dim i As Integer
        Dim l As Integer
        ' All changes to rtb happen between Suspend and Continua, so any exit added inside must
        ' still reach Continua.
        Suspend(rtb)
        i = rtb.SelectionStart
        l = rtb.SelectionLength

        ' Each recorded range has its background reset, then the record is cleared so the
        ' dictionary and the colours stay in step.
        For Each element In dictHighlighted
            rtb.Select(element.Key, element.Value)
            rtb.SelectionBackColor = Color.Transparent
        Next
        dictHighlighted.Clear()
        ' Selecting each range scrolls the box. Putting the caret back at h and scrolling to it
        ' returns the view, and only then is the user's selection restored.
        rtb.Select(h, 0)
        rtb.ScrollToCaret()
        rtb.Select(i, l)
        Continua(rtb)

    End Sub
    ''' <summary>
    ''' Leaves the range selected. The record is keyed by start index, so only the first length
    ''' recorded for a start is kept. After (10,4) then (10,8), clearing resets only 4 characters.
    ''' </summary>
    Private Sub AñadeHighLight(index As Integer, length As Integer, colorFondo As Color)
        'Añade un resaltado con un color determinado a una parte del rtb
        rtb.Select(index, length)
        rtb.SelectionBackColor = colorFondo
        If Not dictHighlighted.ContainsKey(index) Then
            'Lo añadimos a la lista
            dictHighlighted.Add(index, length)
        End If

    End Sub
    ''' <summary>
    ''' Removes the record by start index, whatever length was stored for it.
    ''' </summary>
    Private Sub QuitaHighLight(index As Integer, length As Integer)
        'Quita el highlight de una parte del rtb
        rtb.Select(index, length)
        rtb.SelectionBackColor = Color.Transparent
        If dictHighlighted.ContainsKey(index) Then
            dictHighlighted.Remove(index)
        End If
    End Sub

    ''' <summary>
    ''' Maps accented vowels to plain ones in their own case. "ñ" and "Ñ" are left unchanged, so
    ''' "año" and "ano" stay distinct.
    ''' </summary>
    Private Function RemoveAccents(inputString As String) As String
        ' Covers acute, grave, diaeresis and circumflex forms. The sets do not overlap, so the
        ' order of replacements does not matter: "Pingüino" becomes "Pinguino" and "ÁRBOL" becomes
        ' "ARBOL".
        Dim regexA = New Regex("[áàäâ]", RegexOptions.Compiled)
        Dim regexE = New Regex("[éèëê]", RegexOptions.Compiled)
        Dim regexI = New Regex("[íìïî]", RegexOptions.Compiled)
        Dim regexO = New Regex("[óòöô]", RegexOptions.Compiled)
        Dim regexU = New Regex("[úùüû]", RegexOptions.Compiled)
        Dim regexMayusA = New Regex("[ÁÀÄÂ]", RegexOptions.Compiled)
        Dim regexMayusE = New Regex("[ÉÈËÊ]", RegexOptions.Compiled)
        Dim regexMayusI = New Regex("[ÍÌÏÎ]", RegexOptions.Compiled)
        Dim regexMayusO = New Regex("[ÓÒÖÔ]", RegexOptions.Compiled)
        Dim regexMayusU = New Regex("[ÚÙÜÛ]", RegexOptions.Compiled)

        inputString = regexA.Replace(inputString, "a")
        inputString = regexE.Replace(inputString, "e")
        inputString = regexI.Replace(inputString, "i")
        inputString = regexO.Replace(inputString, "o")
        inputString = regexU.Replace(inputString, "u")
        inputString = regexMayusA.Replace(inputString, "A")
        inputString = regexMayusE.Replace(inputString, "E")
        inputString = regexMayusI.Replace(inputString, "I")
        inputString = regexMayusO.Replace(inputString, "O")
        inputString = regexMayusU.Replace(inputString, "U")

        Return inputString

    End Function

    ''' <summary>
    ''' Value is reset before Maximum changes, so it is never above the new Maximum. Step 1 is the
    ''' amount each PerformStep adds.
    ''' </summary>
    Sub InicializaBarraDeProgreso(Maximo As Integer)
        BarraDeProgreso.Visible = True
        BarraDeProgreso.Value = 0
        BarraDeProgreso.Step = 1
        BarraDeProgreso.Maximum = Maximo
    End Sub

#End Region

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '   EVENTOS ASOCIADOS AL MENU SUPERIOR
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================


#Region "Manejadores de eventos del menú"


    Private Sub AbrirMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirMenuItem.Click
        Dim dlg As New OpenFileDialog()
        ' Each pair is a label and its patterns separated by "|". The first pair, all supported
        ' types, is the filter shown by default.
        dlg.Filter = "Archivos compatibles(*.docx,*.doc,*.rtf,*.txt,*.pdf)|*.docx;*.doc;*.rtf;*.txt;*.pdf|Documentos de Word (*.docx,*.doc)|*.docx;*.doc|Ficheros de texto (*.txt)| *.txt|Documentos PDF (*.pdf)|*.pdf|Rich Text Files (*.rtf)|*.RTF|Todos los archivos (*.*)|*.*"
        dlg.CheckFileExists = True

        ' Opens in the folder used last time, or in Documents if that folder no longer exists.
        Dim lastfolder = My.Settings.CarpetaInicio
        If System.IO.Directory.Exists(lastfolder) Then
            dlg.InitialDirectory = lastfolder
        Else
            dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If

        If dlg.ShowDialog() = DialogResult.OK Then
            ' Only the PDF branch sets this back to True, and only after the text has been read.
            EsPDF = False


            Dim filename As String = dlg.FileName
            ' Stored so the next open dialog starts in this folder.
            My.Settings.CarpetaInicio = Path.GetDirectoryName(filename)
            rtb.Clear()
            ' Clearing first means the old text's results and highlights are gone before the new
            ' text arrives.
            BorraResultados()
            Try
                ' The extension is compared ignoring case, so ".DOCX" opens as a Word document.
                ' ".docx" needs its own check because it does not end with ".doc".
                If filename.EndsWith(".doc", StringComparison.OrdinalIgnoreCase) Or filename.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then
                    'Abrimos el documento word (solo lectura) y lo cargamos en el richtextbox
                    Dim _wordapp As Microsoft.Office.Interop.Word._Application = New Microsoft.Office.Interop.Word.Application
                    ' Turning alerts off stops Word from opening dialogs that would block this
                    ' call.
                    _wordapp.DisplayAlerts = Microsoft.Office.Interop.Word.WdAlertLevel.wdAlertsNone
                    ' The third argument opens the document read-only.
                    Dim _doc As Microsoft.Office.Interop.Word._Document = _wordapp.Documents.Open(filename, , True)
                    _doc.Range.WholeStory()
                    ' Range() with no arguments covers the document's main text. Copying it to the
                    ' clipboard lets rtb.Paste keep the formatting, but it replaces whatever the
                    ' user had on the clipboard.
                    _doc.Range.Copy()

                    rtb.Paste()

                    _doc.Close()
                    _wordapp.Quit()
                ElseIf dlg.FileName.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then
                    ' LoadFile with only a path expects RTF content; a file that is not valid RTF
                    ' throws and is reported by the Catch below.
                    rtb.LoadFile(dlg.FileName)

                ElseIf dlg.FileName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase) Then
                    Dim Lector As New LectorPDF
                    ' The reader returns plain text, so PDF formatting is not kept.
                    rtb.Text = Lector.ReadPdfFile(dlg.FileName)
                    EsPDF = True

                Else
                    ' Closed when the StreamReader below is disposed. Read access alone opens a
                    ' read-only file, and sharing lets a file that another program holds open load.
                    Dim fs As FileStream = New FileStream(dlg.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)

                    'Lee el fichero para que funcione con caracteres especiales (por ejemplo acentos) en rtb
                    Using sr As StreamReader = New StreamReader(fs, System.Text.Encoding.Default)
                        ' The Default encoding is the system ANSI code page on .NET Framework. A
                        ' byte-order mark in the file still takes precedence, so UTF-8 files that
                        ' have one load correctly.
                        rtb.Text = sr.ReadToEnd()
                    End Using

                End If
                ' Puts focus on the Buscar button, so that pressing Enter starts a search.
                btnBusca.Focus()
            Catch ex As Exception
                ' Any load error shows its type and message. The box keeps whatever was loaded
                ' before the failure.
                MsgBox(ex.GetType.ToString & vbCrLf & ex.Message)
            Finally
                ' Runs after EsPDF has its final value, whether the load succeeded or not.
                CasoEsPDF()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copying does not change the text, so the results are kept.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiarToolStripMenuItem.Click
        rtb.Copy()

    End Sub

    ''' <summary>
    ''' Pasting changes the text, so the earlier results are invalidated.
    ''' </summary>
    Private Sub PegarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PegarToolStripMenuItem.Click
        rtb.Paste()
        BorraResultados()
    End Sub

    Private Sub SalirToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' Closes every form of the application, not only this one.
        Application.Exit()

    End Sub

    ''' <summary>
    ''' After clearing, the box no longer holds PDF text, so paragraph and sequence statistics apply
    ''' again.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarToolStripMenuItem.Click
        rtb.Clear()
        BorraResultados()
        EsPDF = False

    End Sub

    Private Sub CortarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CortarToolStripMenuItem.Click
        rtb.Cut()
        BorraResultados()
    End Sub

    ''' <summary>
    ''' Focus is needed for the selection to be visible and for the keyboard to act on it.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripMenuItem.Click
        rtb.SelectAll()
        rtb.Focus()
    End Sub

    ''' <summary>
    ''' Same behaviour as the copy, paste, cut and clear items above, for a second set of menu
    ''' items.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CopiarToolStripMenuItem1.Click
        rtb.Copy()
    End Sub

    Private Sub PegarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PegarToolStripMenuItem1.Click
        rtb.Paste()
        BorraResultados()
    End Sub

    Private Sub CortarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CortarToolStripMenuItem1.Click
        rtb.Cut()
        BorraResultados()
    End Sub

    Private Sub BorrarTextoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarTextoToolStripMenuItem.Click
        rtb.Clear()
        BorraResultados()
        EsPDF = False

    End Sub

    Private Sub BuscaRepesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscaRepesToolStripMenuItem.Click
        ' Runs the Repeticiones search on the text now in the box, as Buscar does on that tab.
        TabControl.SelectedTab = TabPageRepes
        btnBusca_Click(btnBusca, e)
    End Sub


    Private Sub AyudaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AyudaToolStripMenuItem1.Click
        ' The help file lies beside the exe, whatever the working folder is.
        Help.ShowHelp(Me, Path.Combine(Application.StartupPath, "repeText.chm"))
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Dim frm As New frmAcercaDe()
        ' Modal, so the main form waits until the About window is closed.
        frm.ShowDialog()

    End Sub

#End Region

    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '   EVENTOS ASOCIADOS AL FORMULARIO
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================
    '=========================================================================================


#Region "Manejadores de eventos del Form"


    ''' <summary>
    ''' Captura si se presiona la tecla Enter para lanzar las búsquedas Siempre y Cuando
    ''' el el rtb no tenga el foco
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub repeText_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter in the text box itself still inserts a line break; everywhere else it starts a
        ' search.
        If e.KeyCode = Keys.Enter AndAlso Not rtb.Focused Then
            btnBusca.PerformClick()
        End If
    End Sub

#Region "ToolTips"
    ''' <summary>
    ''' Each hover assigns the text again; ToolTip1 shows whatever text was last set for that
    ''' control.
    ''' </summary>
    Private Sub chkDistancia_MouseHover(sender As Object, e As EventArgs) Handles chkDistancia.MouseHover
        ToolTip1.SetToolTip(chkDistancia, "Distancia máxima entre palabras para considerarlas repetidas." & vbNewLine & "Si no se clica no tomará en cuenta la distancia.")
    End Sub
    Private Sub rbRepesFrases_MouseHover(sender As Object, e As EventArgs) Handles rbRepesFrases.MouseHover
        ToolTip1.SetToolTip(rbRepesFrases, "Busca repeticiones de frases o grupos de palabras.")
    End Sub

    Private Sub rbRepesEmpiece_MouseHover(sender As Object, e As EventArgs) Handles rbRepesEmpiece.MouseHover
        ToolTip1.SetToolTip(rbRepesEmpiece, "Busca palabras que comiencen igual" & vbNewLine & "Por ejemplo, si introducimos el número 3, nos dirá" & vbNewLine &
                            "que ""perro"", ""perla"" y ""perfecto"" son repeticiones.")
    End Sub

    Private Sub rbRepesTermina_MouseHover(sender As Object, e As EventArgs) Handles rbRepesTermina.MouseHover
        ToolTip1.SetToolTip(rbRepesTermina, "Busca palabras que terminen igual" & vbNewLine & "Por ejemplo, si introducimos el número 3, nos dirá" & vbNewLine &
                            "que ""osito"", ""pito"" y ""lorito"" son repeticiones.")
    End Sub

    Private Sub rbRepesExacto_MouseHover(sender As Object, e As EventArgs) Handles rbRepesExacto.MouseHover
        ToolTip1.SetToolTip(rbRepesExacto, "Busca repeticiones exactas. " & vbNewLine & "Por ejemplo, """ & "niño" & """ y """ & "niños" & """ NO lo considerará como repetición.")
    End Sub

    Private Sub lblLongitud_MouseHover(sender As Object, e As EventArgs) Handles lblLongitud.MouseHover
        ToolTip1.SetToolTip(lblLongitud, "Longitud mínima que han de tener las palabras repetidas.")
    End Sub

    Private Sub LinkCopia_MouseHover(sender As Object, e As EventArgs) Handles LinkCopia.MouseHover
        ToolTip1.SetToolTip(LinkCopia, "Copia los resultados al portapapeles.")
    End Sub

    Private Sub chkMayus_MouseHover(sender As Object, e As EventArgs) Handles chkMayus.MouseHover
        ToolTip1.SetToolTip(chkMayus, "Con esta opción no se diferenciarán las mayúsculas de las minúsculas")
    End Sub

    Private Sub chkAcentos_MouseHover(sender As Object, e As EventArgs) Handles chkAcentos.MouseHover
        ToolTip1.SetToolTip(chkAcentos, "Con esta opción no se diferenciarán las palabras acentuadas de las no acentuadas)")

    End Sub

    Private Sub lblDistanciaEntreRimas_MouseHover(sender As Object, e As EventArgs) Handles lblDistanciaEntreRimas.MouseHover
        ToolTip1.SetToolTip(lblDistanciaEntreRimas, "Distancia máxima entre palabras que riman." & vbNewLine & "Las rimas a mayor distancia no se contabilizarán.")
    End Sub

    Private Sub lblLongMinPalabra_MouseHover(sender As Object, e As EventArgs) Handles lblLongMinPalabra.MouseHover
        ToolTip1.SetToolTip(lblLongMinPalabra, "Longitud mínima que han de tener las palabras que riman.")
    End Sub

    Private Sub rbBuscContiene_MouseHover(sender As Object, e As EventArgs) Handles rbBuscContiene.MouseHover
        ToolTip1.SetToolTip(rbBuscContiene, "Busca palabras que contienen el texto introducido.")
    End Sub

    Private Sub rbBuscExacta_MouseHover(sender As Object, e As EventArgs) Handles rbBuscExacta.MouseHover
        ToolTip1.SetToolTip(rbBuscExacta, "Busca palabras o frases que son iguales al texto introducido.")
    End Sub

    Private Sub rbBuscAprox_MouseHover(sender As Object, e As EventArgs) Handles rbBuscAprox.MouseHover
        ToolTip1.SetToolTip(rbBuscAprox, "Busca palabras aproximadas al texto introducido." & vbNewLine &
                            "Por ejemplo, singulares y plurales, masculinos y femeninos, etc")
    End Sub

    Private Sub rbBuscVarias_MouseHover(sender As Object, e As EventArgs) Handles rbBuscVarias.MouseHover
        ToolTip1.SetToolTip(rbBuscVarias, "Busca en el texto diferentes palabras separadas por comas")
    End Sub

    Private Sub rbBuscRegEx_MouseHover(sender As Object, e As EventArgs) Handles rbBuscRegEx.MouseHover
        ToolTip1.SetToolTip(rbBuscRegEx, "Busca en el texto las cadenas que cumplen la expresión regular introducida." & vbNewLine & "Consultando la ayuda (F1) hay una pequeña explicación de qué son" & vbNewLine & "las expresiones regulares.")
    End Sub

    ''' <summary>
    ''' Uses the same wording as lblDistanciaEntreRimas, so the label and its control give the same
    ''' hint.
    ''' </summary>
    Private Sub UpDownDistanciaRimas_MouseHover(sender As Object, e As EventArgs) Handles UpDownDistanciaRimas.MouseHover
        ToolTip1.SetToolTip(UpDownDistanciaRimas, "Distancia máxima entre palabras que riman." & vbNewLine & "Las rimas a mayor distancia no se contabilizarán.")

    End Sub

    Private Sub UpDownLongitudRimas_MouseHover(sender As Object, e As EventArgs) Handles UpDownLongitudRimas.MouseHover
        ToolTip1.SetToolTip(UpDownLongitudRimas, "Longitud mínima que han de tener las palabras que riman.")

    End Sub


#End Region


#End Region

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components holds the designer-created components. It can be Nothing when the form
            ' has none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In the Finally block, so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
