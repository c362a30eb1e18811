' Finds and highlights repeated words, word beginnings, word endings and short phrases, rhyming
' words, and typed searches in the text shown in rtb. The shared field mc holds the \b\w+\b
' matches of allTexto, and its indexes serve as word positions for repeats and as row keys for
' rhymes. ProcesaRepes reads the options, resets state and calls MuestraRepes. MuestraRepes builds
' dictResults, using AddFrasesToDictionary for phrases, prunes it and hands it to
' RellenaListViewRepes, with the RepesCompleted flag spanning that whole chain. Selecting a row in
' lvRepes or lvRimas looks up its Name in dictResults or dictResultsRimas to highlight the
' occurrences, while option changes only clear highlights and lists until the analysis runs again.
Imports System.Text.RegularExpressions

Partial Public Class repeText
    Inherits Form

    ''' <summary>
    ''' Hides the paragraph and sequence statistics (labels, text boxes and both charts) when EsPDF
    ''' is True and shows them otherwise; every control gets the same Not EsPDF value.
    ''' </summary>
    Private Sub CasoEsPDF()
        lbl3.Visible = Not EsPDF
        lbl4.Visible = Not EsPDF
        lbl5.Visible = Not EsPDF
        lbl6.Visible = Not EsPDF
        lblNumParrafos.Visible = Not EsPDF
        lblLongParrafos.Visible = Not EsPDF
        lblParrafoLargo.Visible = Not EsPDF
        lblSecuenciaLarga.Visible = Not EsPDF
        txtParrafoLargo.Visible = Not EsPDF
        ChartLongitudParrafos.Visible = Not EsPDF
        txtSecuenciaMasLarga.Visible = Not EsPDF
        ChartLongitudSecuencias.Visible = Not EsPDF
    End Sub

#Region "BuscaRepes"

    ''' <summary>
    ''' Any change to the repeat options only clears the current highlights and list; results come
    ''' back only when ProcesaRepes runs again.
    ''' </summary>
    Private Sub UpDwnOpcionesRepes_Changed(sender As Object, e As EventArgs) Handles UpDwnLongitudRepes.ValueChanged, UpDwnDistanciaRepes.ValueChanged, upDownEmpiece.ValueChanged, rbRepesExacto.CheckedChanged, rbRepesFrases.CheckedChanged, upDownTermina.ValueChanged
        Call CambioOpcionRepes()
    End Sub

    Private Sub rbRepesEmpiece_CheckedChanged(sender As Object, e As EventArgs) Handles rbRepesEmpiece.CheckedChanged
        ' The prefix length selector is visible only while the beginning mode is chosen.
        upDownEmpiece.Visible = rbRepesEmpiece.Checked
        Call CambioOpcionRepes()
    End Sub

    Private Sub rbRepesTermina_CheckedChanged(sender As Object, e As EventArgs) Handles rbRepesTermina.CheckedChanged
        upDownTermina.Visible = rbRepesTermina.Checked
        Call CambioOpcionRepes()
    End Sub

    ''' <summary>
    ''' Case handling affects all three analyses, so all three result views are reset.
    ''' </summary>
    Private Sub chkMayus_CheckedChanged(sender As Object, e As EventArgs) Handles chkMayus.CheckedChanged
        Call CambioOpcionRepes()
        Call CambioOpcionRimas()
        Call CambioOpcionBusqueda()
    End Sub

    ''' <summary>
    ''' Resets the same three views as the case option.
    ''' </summary>
    Private Sub chkAcentos_CheckedChanged(sender As Object, e As EventArgs) Handles chkAcentos.CheckedChanged
        Call CambioOpcionRepes()
        Call CambioOpcionRimas()
        Call CambioOpcionBusqueda()
    End Sub

    Private Sub OpcionesRimas_Changed(sender As Object, e As EventArgs) Handles UpDownLongitudRimas.ValueChanged, UpDownDistanciaRimas.ValueChanged
        Call CambioOpcionRimas()
    End Sub

    Private Sub txtSecuenciaParrafoLargo_Click(sender As Object, e As EventArgs) Handles txtSecuenciaMasLarga.Click, txtParrafoLargo.Click
        Dim caja As TextBox = CType(sender, TextBox)
        ' The box text is escaped so it matches literally, and only its first occurrence in
        ' rtb.Text is highlighted; if it is absent, the unsuccessful Match has Index 0 and Length
        ' 0.
        Dim reg As New Regex(Regex.Escape(caja.Text))
        BorrarHighlights()
        Dim m As Match = reg.Match(rtb.Text)
        AñadeHighLight(m.Index, m.Length, colorResult)
        rtb.ScrollToCaret()
    End Sub

    Private Sub ProcesaRepes()
        ' RepesCompleted is False from the start of MuestraRepes until RellenaListViewRepes
        ' finishes, so a request made during a running analysis is ignored.
        If RepesCompleted = True Then
            Me.lblTruncado.Text = ""
            ' Falls back to exact-word mode when no mode radio button is checked.
            If Not rbRepesExacto.Checked And Not rbRepesFrases.Checked And Not rbRepesEmpiece.Checked And Not rbRepesTermina.Checked Then rbRepesExacto.Checked = True
            valorEmpiece = Convert.ToInt32(upDownEmpiece.Value)
            valortermina = Convert.ToInt32(upDownTermina.Value)
            LongitudMinima = Convert.ToInt32(UpDwnLongitudRepes.Value)
            ' Each offset is how far the minimum word length exceeds the prefix or suffix length,
            ' floored at 0; e.g. minimum 5 with prefix 3 gives OffsetEmpiece 2.
            If LongitudMinima > valorEmpiece Then OffsetEmpiece = LongitudMinima - valorEmpiece Else OffsetEmpiece = 0
            If LongitudMinima > valortermina Then OffsetTermina = LongitudMinima - valortermina Else OffsetTermina = 0
            If rbRepesExacto.Checked Then
                opcionRepes = TipoBusqueda.Exacta
                lvRepes.Columns(0).Text = "Palabra"
            ElseIf rbRepesFrases.Checked Then
                opcionRepes = TipoBusqueda.Frases
                lvRepes.Columns(0).Text = "Frase"
            ElseIf rbRepesEmpiece.Checked Then
                opcionRepes = TipoBusqueda.Empiece
                lvRepes.Columns(0).Text = "Empiece"
            ElseIf rbRepesTermina.Checked Then
                opcionRepes = TipoBusqueda.Terminacion
                lvRepes.Columns(0).Text = "Terminación"
            End If
            ' All previous results, phrase relations and highlights are discarded before
            ' recomputing.
            ListadoFrasesRelacionadas.Clear()
            dictResults.Clear()
            lvRepes.Items.Clear()
            lblNumOcurrencias.Text = ""
            BorrarHighlights()
            If chkDistancia.Checked = True Then
                bolConsideraDistanciaEntreRepes = True
                SeparacionMaxima = Convert.ToInt32(UpDwnDistanciaRepes.Value)
            Else
                bolConsideraDistanciaEntreRepes = False
                ' With the distance option off, Integer.MaxValue makes every gap acceptable in the
                ' pruning loop of MuestraRepes.
                SeparacionMaxima = Integer.MaxValue
            End If
            Call MuestraRepes()
        End If
    End Sub

    Private Sub MuestraRepes()
        RepesCompleted = False
        ' Word indexes stored as NumItem and read back in RellenaListViewRepes refer to this
        ' collection, so allTexto must not change between analysis and display.
        mc = Regex.Matches(allTexto, "\b\w+\b")
        If opcionRepes = TipoBusqueda.Frases Then
            ' Phrases of 2 to 6 consecutive words.
            AddFrasesToDictionary(mc, 6)
        Else
            Dim clave As String = String.Empty
            Dim bolResult As Boolean

            ' Builds dictResults as key to occurrences, each Resultado holding the word index i
            ' plus character position and length; words are visited in text order, so each set
            ' receives increasing word indexes.
            For i As Integer = 0 To mc.Count - 1
                Dim palabra As String = mc.Item(i).Value
                Select Case opcionRepes
                    Case TipoBusqueda.Exacta
                        bolResult = palabra.Length >= LongitudMinima
                        clave = palabra
                    Case TipoBusqueda.Empiece
                        ' A word qualifies only if it reaches both the minimum length and the
                        ' prefix length, so Substring never runs past its end; e.g. prefix 3 turns
                        ' "casa" into key "cas".
                        bolResult = palabra.Length >= LongitudMinima AndAlso Not mc.Item(i).Value.Length < valorEmpiece
                        If bolResult Then clave = palabra.Substring(0, valorEmpiece)
                    Case TipoBusqueda.Terminacion
                        bolResult = palabra.Length >= LongitudMinima AndAlso Not mc.Item(i).Value.Length < valortermina
                        ' The key is the last valortermina characters; e.g. 3 turns "canción" into
                        ' "ión".
                        If bolResult Then clave = palabra.Substring(palabra.Length - valortermina, valortermina)
                End Select
                If bolResult = True Then
                    If Not dictResults.ContainsKey(clave) Then
                        Dim hsRes As New HashSet(Of Resultado)
                        hsRes.Add(New Resultado(i, mc(i).Index, mc(i).Length))
                        dictResults.Add(clave, hsRes)
                    Else
                        dictResults(clave).Add(New Resultado(i, mc(i).Index, mc(i).Length))
                    End If
                End If
            Next

        End If

        ' En dictResults quedan las palabras con repeticiones que tienen longitud suficiente.
        ' Las entradas que tengan menos de 2 elementos, se borran (no son repetidas).
        ' Si se está teniendo en cuenta la separación, se dejan en el HashSet sólo los que estén dentro de rango. Si sólo queda uno, se borra.

        If opcionRepes = TipoBusqueda.Frases Then
            'Eliminar entradas de dictFrases repetidas en frases más largas 
            For Each FraseRelacionada As String() In ListadoFrasesRelacionadas
                ' Each pair is {shorter phrase, longer phrase built from it}; equal occurrence
                ' counts are taken to mean the shorter one appears only inside the longer, so only
                ' the longer is listed. The shorter key can be absent when it failed the length
                ' filter, hence the check.
                If dictResults.ContainsKey(FraseRelacionada(0)) Then
                    If dictResults(FraseRelacionada(0)).Count = dictResults(FraseRelacionada(1)).Count Then
                        dictResults.Remove(FraseRelacionada(0))
                    End If
                End If
            Next

            ' The relations are needed only for this pass.
            ListadoFrasesRelacionadas.Clear()
        End If

        ' Keys are collected and removed after the loop because a Dictionary cannot be modified
        ' while it is being enumerated.
        Dim clavesBorrar As New List(Of String)
        For Each entrada As KeyValuePair(Of String, HashSet(Of Resultado)) In dictResults
            If entrada.Value.Count < 2 Then
                clavesBorrar.Add(entrada.Key)
            Else
                If bolConsideraDistanciaEntreRepes = True Then
                    Dim HsResultados As HashSet(Of Resultado) = entrada.Value
                    ' Walks consecutive occurrences by word index and removes each one whose gaps
                    ' to both neighbours exceed SeparacionMaxima; e.g. indexes 1, 3, 50, 100, 102
                    ' with maximum 10: gaps of 47 and 50 isolate 50, so 1, 3, 100, 102 remain.
                    Dim numActual As Integer = HsResultados.ElementAt(0).NumItem
                    Dim bolDentroRango As Boolean = True
                    Dim items As New List(Of Resultado)
                    For idx As Integer = 1 To HsResultados.Count - 1
                        If HsResultados.ElementAt(idx).NumItem - numActual > SeparacionMaxima Then
                            ' A gap right after the first occurrence isolates it, since it has no
                            ' earlier neighbour.
                            If idx = 1 Then
                                items.Add(HsResultados.ElementAtOrDefault(0))
                            End If
                            ' Two gaps in a row isolate the occurrence between them.
                            If Not bolDentroRango Then items.Add(HsResultados.ElementAtOrDefault(idx - 1))
                            ' A gap before the last occurrence isolates it, since it has no later
                            ' neighbour.
                            If idx = HsResultados.Count - 1 Then
                                items.Add(HsResultados.ElementAtOrDefault(idx))
                            End If
                            bolDentroRango = False
                        Else
                            bolDentroRango = True
                        End If
                        numActual = HsResultados.ElementAt(idx).NumItem
                    Next
                    For Each i As Resultado In items
                        HsResultados.Remove(i)
                    Next
                    ' E.g. indexes 1 and 30 with maximum 10 lose both entries, and the key is
                    ' dropped.
                    If HsResultados.Count < 2 Then
                        clavesBorrar.Add(entrada.Key)
                    End If
                End If
            End If
        Next

        For Each key As String In clavesBorrar
            dictResults.Remove(key)
        Next

        Call RellenaListViewRepes()

    End Sub

    Private Sub RellenaListViewRepes()
        ' One progress step per key.
        Call InicializaBarraDeProgreso(dictResults.Count)
        For Each reg As KeyValuePair(Of String, HashSet(Of Resultado)) In dictResults
            BarraDeProgreso.PerformStep()
            BarraDeProgreso.Refresh()
            ' Exact words and phrases give one row per key, with the key as both the row text and
            ' its Name.
            If opcionRepes = TipoBusqueda.Exacta OrElse opcionRepes = TipoBusqueda.Frases Then
                Dim lvItemRepe As New ListViewItem
                lvItemRepe.Text = reg.Key
                lvItemRepe.Name = reg.Key
                lvRepes.Items.Add(lvItemRepe)
                lvItemRepe.SubItems.Add(reg.Value.Count.ToString)
            ElseIf opcionRepes = TipoBusqueda.Empiece Or opcionRepes = TipoBusqueda.Terminacion Then
                'Recorrer el hashset para ver cuántas palabras distintas hay
                Dim hsPalabras As New HashSet(Of String)
                ' For beginnings and endings there is one row per distinct full word sharing the
                ' key; all those rows have the key as Name, and each shows the key's total count
                ' rather than that word's own count.
                For Each r As Resultado In reg.Value
                    Dim palabra As String = mc.Item(r.NumItem).Value
                    If Not hsPalabras.Contains(palabra) Then hsPalabras.Add(palabra)
                Next
                For Each palabra As String In hsPalabras
                    Dim lvItemRepe As New ListViewItem
                    lvItemRepe.Text = palabra
                    lvItemRepe.Name = reg.Key
                    lvRepes.Items.Add(lvItemRepe)
                    lvItemRepe.SubItems.Add(reg.Value.Count.ToString)
                Next
            End If

        Next

        ' Initial order is column 1, the count, descending.
        lvwColumnSorter.SortColumn = 1
        lvwColumnSorter.Order = Windows.Forms.SortOrder.Descending
        Call OrdenarLvRepes(lvwColumnSorter)
        BarraDeProgreso.Visible = False
        ' Allows ProcesaRepes to run again.
        RepesCompleted = True
    End Sub

    Private Sub lvRepes_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lvRepes.ItemSelectionChanged

        ' Name holds the dictResults key, which for beginnings and endings is shared by several
        ' rows.
        Dim strRepe As String = e.Item.Name

        Dim hsResultados As HashSet(Of Resultado) = dictResults(strRepe)

        If e.IsSelected Then
            Select Case opcionRepes
                Case TipoBusqueda.Exacta, TipoBusqueda.Frases
                    Me.lblTruncado.Text = strRepe
                Case TipoBusqueda.Empiece
                    Me.lblTruncado.Text = strRepe & " . . ."

                Case TipoBusqueda.Terminacion
                    Me.lblTruncado.Text = " . . . " & strRepe
            End Select

            ' With the distance filter on, every occurrence Busca finds is first painted in
            ' colorTodos, and the occurrences kept after pruning are then repainted in colorResult
            ' on top.
            If bolConsideraDistanciaEntreRepes = True Then
                For Each m As Match In Busca(strRepe, opcionRepes)
                    AñadeHighLight(m.Index, m.Length, colorTodos)
                Next
            End If

            For Each r As Resultado In hsResultados
                AñadeHighLight(r.Index, r.Length, colorResult)
            Next

            ' Rows sharing the key are bolded together so the whole group stands out.
            If opcionRepes = TipoBusqueda.Empiece OrElse opcionRepes = TipoBusqueda.Terminacion Then
                Dim f As Font = New Font(Me.lvRepes.Font, FontStyle.Bold)
                For Each l As ListViewItem In Me.lvRepes.Items
                    If l.Name = e.Item.Name Then
                        l.Font = f
                    End If
                Next
            End If

            'colocar el cursor delante de la primera palabra
            Me.rtb.Select(dictResults(Me.lvRepes.SelectedItems(0).Name).ElementAtOrDefault(0).Index, 0)
            rtb.ScrollToCaret()

        Else
            ' Deselection removes the highlight only over the ranges Busca returns for the key.
            For Each m As Match In Busca(strRepe, opcionRepes)
                QuitaHighLight(m.Index, m.Length)
            Next

            If opcionRepes = TipoBusqueda.Empiece OrElse opcionRepes = TipoBusqueda.Terminacion Then
                For Each l As ListViewItem In Me.lvRepes.Items
                    If l.Name = e.Item.Name Then
                        ' Nothing makes the row use the ListView's own font again.
                        l.Font = Nothing
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Counts runs of wc consecutive words, for wc from 2 up to MaxWordsEnFrase, under their
    ''' space-joined text in dictResults; NumItem is the first word's index, and Length spans from
    ''' its start to the end of the last word.
    ''' </summary>
    Private Sub AddFrasesToDictionary(m As MatchCollection, MaxWordsEnFrase As Integer)
        Dim bolDenegar As Boolean = False

        If MaxWordsEnFrase < 2 Then
            Exit Sub
        End If

        Dim bolEncuentraOcurrenciasRepeticionFrase As Boolean


        For wc As Integer = 2 To MaxWordsEnFrase
            bolEncuentraOcurrenciasRepeticionFrase = False

            ' j stops at m.Count - wc so that word j + wc - 1 exists; with fewer words the loop is
            ' skipped and the outer loop ends.
            For j As Integer = 0 To m.Count - wc
                Dim bolRepsMasLargas As Boolean = False
                bolDenegar = False

                ' Anything but whitespace between the first two words (e.g. a comma) breaks the
                ' phrase, so the run is skipped.
                If allTexto.Substring(m.Item(j).Index + m.Item(j).Length, m.Item(j + 1).Index - m.Item(j).Index - m.Item(j).Length).Trim().Length > 0 Then
                    Continue For
                End If

                Dim stTexto As String = m.Item(j).Value
                Dim stTextoCortado As String = m.Item(j + 1).Value
                ' stTexto collects words j to j+wc-2 (the run without its last word) and
                ' stTextoCortado words j+1 to j+wc-1 (without its first); e.g. for "el perro
                ' negro" they are "el perro" and "perro negro".
                If wc > 2 Then
                    For k As Integer = 2 To wc - 1
                        If allTexto.Substring(m.Item(j + k - 1).Index + m.Item(j + k - 1).Length, m.Item(j + k).Index - m.Item(j + k - 1).Index - m.Item(j + k - 1).Length).Trim().Length > 0 Then
                            bolDenegar = True
                            Exit For
                        End If
                        stTexto &= " " & m.Item(j + k - 1).Value
                        stTextoCortado &= " " & m.Item(j + k).Value
                    Next
                    If bolDenegar = True Then
                        Continue For
                    End If
                End If

                ' The run counts only if at least one of its words reaches LongitudMinima.
                For k As Integer = 0 To wc - 1
                    If m.Item(j + k).Value.Length >= LongitudMinima Then
                        bolRepsMasLargas = True
                        Exit For
                    End If
                Next
                If bolRepsMasLargas = True Then
                    Dim clave As String = stTexto & " " & m.Item(j + wc - 1).Value
                    If Not dictResults.ContainsKey(clave) Then
                        Dim hsres = New HashSet(Of Resultado)
                        hsres.Add(New Resultado(j, m.Item(j).Index, m.Item(j + wc - 1).Index + m.Item(j + wc - 1).Length - m.Item(j).Index))
                        dictResults.Add(clave, hsres)
                        ' For runs of 3 or more words, both sub-phrases of wc-1 words are recorded
                        ' as contained in this key for the pruning in MuestraRepes; pairs are
                        ' added only when the key is first created.
                        If wc > 2 Then
                            ListadoFrasesRelacionadas.Add({stTexto, clave})
                            ListadoFrasesRelacionadas.Add({stTextoCortado, clave})
                        End If
                    Else
                        dictResults(clave).Add(New Resultado(j, m.Item(j).Index, m.Item(j + wc - 1).Index + m.Item(j + wc - 1).Length - m.Item(j).Index))
                        ' Only a repeated sighting of a key marks this length as having repeats.
                        bolEncuentraOcurrenciasRepeticionFrase = True

                    End If
                End If
            Next
            ' If no run of this length repeats, longer lengths are not tried.
            If bolEncuentraOcurrenciasRepeticionFrase = False Then
                Exit Sub
            End If
        Next wc

    End Sub

    Private Sub lvRepes_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvRepes.ColumnClick
        ' Clicking the sorted column flips its direction; any other column starts ascending.
        If (e.Column = lvwColumnSorter.SortColumn) Then
            ' Revertir el criterio de ordenación
            If (lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending) Then
                lvwColumnSorter.Order = Windows.Forms.SortOrder.Descending
            Else
                lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' Ordenar por la nueva columna
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending
        End If

        Call OrdenarLvRepes(lvwColumnSorter)

    End Sub

    Private Sub OrdenarLvRepes(cs As ListViewColumnSorter)
        ' The sorter is attached only for this one sort and then detached, so the order stays as
        ' sorted until the next explicit call.
        lvRepes.ListViewItemSorter = cs
        lvRepes.Sort()
        lvRepes.ListViewItemSorter = Nothing
    End Sub

    Private Sub CambioOpcionRepes()
        ' Resets the view without recomputing anything.
        BorrarHighlights()
        lvRepes.Items.Clear()
        lblTruncado.Text = ""
    End Sub

#End Region

#Region "BuscaRimas"

    ''' <summary>
    ''' Groups each word with the later words, within SeparacionMaxima words, whose ending is
    ''' identical, taking each ending from the index that SeparadorSilabas reports as
    ''' PosVocalTonica; each group is stored in dictResultsRimas and lvRimas under the first word's
    ''' index as a string.
    ''' </summary>
    Public Sub BuscaRimas()

        Dim strReferencia As String
        Dim strComparación As String
        Dim strvoc1 As String
        Dim PosVocalTonica As Integer
        Dim alMax As Integer
        Dim cont As Integer
        Dim result As Boolean

        ' Word indexes already placed in a group; they never start a group of their own.
        Dim saltos As New List(Of Integer)

        dictResultsRimas.Clear()
        lvRimas.Items.Clear()

        ' These fields are shared with the repeat search and overwrite whatever it set.
        SeparacionMaxima = Convert.ToInt32(UpDownDistanciaRimas.Value)
        LongitudMinima = Convert.ToInt32(UpDownLongitudRimas.Value)

        BorrarHighlights()

        ' mc is reassigned here, and lvRimas_ItemSelectionChanged reads word indexes from it.
        mc = Regex.Matches(allTexto, "\b\w+\b")


        Call InicializaBarraDeProgreso(mc.Count)


        Dim hsres As HashSet(Of Resultado)


        Dim lvItemRima As ListViewItem = Nothing
        For i As Integer = 0 To mc.Count - 1
            BarraDeProgreso.PerformStep()

            If saltos.Contains(i) Then
                Continue For
            End If

            alMax = SeparacionMaxima
            result = False
            strReferencia = mc.Item(i).Value

            If strReferencia.Length < LongitudMinima Then
                Continue For
            End If

            Dim sepref As New SeparadorSilabas(strReferencia)
            PosVocalTonica = sepref.PosVocalTonica
            strvoc1 = strReferencia.Substring(PosVocalTonica)

            cont = i
            ' Checks words i+1 through i+alMax+1 and stops at the last word.
            While cont <= i + alMax
                If cont >= mc.Count - 1 Then Exit While
                cont += 1
                strComparación = mc.Item(cont).Value
                ' Identical words are not counted as rhymes.
                If strComparación.Length >= LongitudMinima AndAlso strComparación <> strReferencia Then
                    Dim sepcom As New SeparadorSilabas(strComparación)
                    Dim PosVocalTonica2 As Integer = sepcom.PosVocalTonica
                    If strComparación.Substring(PosVocalTonica2) = strvoc1 Then
                        ' The first rhyme creates the group with both words; later ones are
                        ' appended to it and to the row text, e.g. "amor - dolor - calor".
                        If Not dictResultsRimas.ContainsKey(i.ToString) Then
                            hsres = New HashSet(Of Resultado)
                            hsres.Add(New Resultado(mc.Item(i).Index, mc.Item(i).Length))
                            hsres.Add(New Resultado(mc.Item(cont).Index, mc.Item(cont).Length))
                            dictResultsRimas.Add(i.ToString, hsres)
                            lvItemRima = New ListViewItem
                            lvItemRima.Text = mc.Item(i).Value & " - " & mc.Item(cont).Value
                            lvItemRima.Name = i.ToString
                            result = True
                        Else
                            dictResultsRimas(i.ToString).Add(New Resultado(mc.Item(cont).Index, mc.Item(cont).Length))
                            lvItemRima.Text &= " - " & mc.Item(cont).Value
                        End If

                        saltos.Add(cont)
                        ' Each rhyme extends the window to SeparacionMaxima words past it; e.g.
                        ' i=10 with maximum 5 checks words 11 to 16, and a rhyme at 14 sets alMax
                        ' to 9, so checking goes on to word 20.
                        alMax = cont + SeparacionMaxima - i

                    End If

                End If

            End While

            ' Only words that found at least one rhyme get a row.
            If result = True Then lvRimas.Items.Add(lvItemRima)

        Next

        BarraDeProgreso.Visible = False

    End Sub

    Private Sub lvRimas_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lvRimas.ItemSelectionChanged

        Dim strRima As String = e.Item.Name

        ' Name is the index in mc of the group's first word, so mc must still hold the word list
        ' from the last BuscaRimas run.
        Dim hsResultados As HashSet(Of Resultado) = dictResultsRimas(strRima)

        Dim sepRima As New SeparadorSilabas(mc.Item(CInt(strRima)).Value)

        Dim PosVocalTonica As Integer = sepRima.PosVocalTonica
        Dim SoloTerminacion As String = mc.Item(CInt(strRima)).Value.Substring(PosVocalTonica)


        If e.IsSelected Then

            ' Every word in the text with the same ending is painted in colorTodos, whatever its
            ' distance or length, and the group's own words are then repainted in colorResult.
            For Each m As Match In mc
                Dim separador As New SeparadorSilabas(m.Value)
                Dim PVT As Integer = separador.PosVocalTonica
                If m.Value.Substring(PVT) = SoloTerminacion Then
                    AñadeHighLight(m.Index, m.Length, colorTodos)
                End If

            Next

            For Each r As Resultado In hsResultados
                AñadeHighLight(r.Index, r.Length, colorResult)
            Next

            Me.rtb.Select(dictResultsRimas(Me.lvRimas.SelectedItems(0).Name).ElementAtOrDefault(0).Index, 0)
            rtb.ScrollToCaret()

        Else

            ' Removes the highlight from every word sharing the ending, group members included.
            For Each m As Match In mc
                Dim separador As New SeparadorSilabas(m.Value)
                Dim PVT As Integer = separador.PosVocalTonica
                If m.Value.Substring(PVT) = SoloTerminacion Then
                    QuitaHighLight(m.Index, m.Length)
                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' Resets the rhyme view without recomputing it.
    ''' </summary>
    Private Sub CambioOpcionRimas()
        BorrarHighlights()
        lvRimas.Items.Clear()
    End Sub

#End Region

#Region "BuscaExacta"

    ''' <summary>
    ''' Runs the search typed in tbBusqueda in the chosen mode, highlights the matches and lists
    ''' them in PnlOcurrencias.
    ''' </summary>
    Private Sub ProcesaBusqueda()
        ' Falls back to the "contains" mode when no mode is checked.
        If rbBuscContiene.Checked = False And rbBuscExacta.Checked = False And rbBuscAprox.Checked = False And rbBuscRegEx.Checked = False And rbBuscVarias.Checked = False Then rbBuscContiene.Checked = True
        If rbBuscContiene.Checked Then
            opcionBusqueda = TipoBusqueda.Contiene
        ElseIf rbBuscExacta.Checked Then
            opcionBusqueda = TipoBusqueda.Exacta
        ElseIf rbBuscRegEx.Checked Then
            opcionBusqueda = TipoBusqueda.Regex
            ' The pattern is lowercased below, so a backslash followed by an uppercase letter
            ' (e.g. \D) would change meaning; the user is warned once for each such sequence and
            ' may cancel.
            If IgnorarMayus Then
                Dim patron() As Char = tbBusqueda.Text.ToCharArray
                For i As Integer = LBound(patron) To UBound(patron)
                    If patron(i) = "\"c AndAlso i < UBound(patron) AndAlso Char.IsUpper(patron(i + 1)) Then
                        Dim caso As Integer = MsgBox("Está activa la opción de 'Ignorar mayúsculas/minúsculas', por lo que es posible que no se evalúe correctamente la expresión regular, cuyas secuencias distinguen entre mayúsculas y minúsculas.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information)
                        If caso = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                Next
            End If
        ElseIf rbBuscVarias.Checked Then
            opcionBusqueda = TipoBusqueda.VariasPalabras
        ElseIf rbBuscAprox.Checked Then
            opcionBusqueda = TipoBusqueda.Aproximada
        End If

        Dim strBuscar As String
        ' Normalizes the search text according to the case and accent options.
        If IgnorarMayus AndAlso IgnorarAcentos Then
            strBuscar = RemoveAccents(tbBusqueda.Text.ToLower)
        ElseIf IgnorarMayus Then
            strBuscar = tbBusqueda.Text.ToLower
        ElseIf IgnorarAcentos Then
            strBuscar = RemoveAccents(tbBusqueda.Text)
        Else
            strBuscar = tbBusqueda.Text
        End If

        If strBuscar.Length > 0 Then

            ' The original, unnormalized text is what goes into the autocomplete list.
            AutoCompleteCollection.Add(tbBusqueda.Text)

            'Deseleccionar items del listview de repes
            lvRepes.SelectedItems.Clear()
            ' Also clears the bold set on grouped repeat rows.
            For Each li As ListViewItem In lvRepes.Items
                li.Font = Nothing
            Next

            PnlOcurrencias.Controls.Clear()

            BorrarHighlights()

            Dim regMatches As MatchCollection = Busca(strBuscar, opcionBusqueda)
            Dim alto As Integer = 0


            If regMatches.Count > 0 Then

                If regMatches.Count = 1 Then
                    lblNumOcurrencias.Text = "Se encontró 1 ocurrencia"
                Else
                    lblNumOcurrencias.Text = "Se encontraron " & CStr(regMatches.Count) & " ocurrencias"
                End If

                PnlOcurrencias.Visible = False
                ' Suspend and Continua bracket the bulk highlighting and panel filling, with the
                ' panel hidden in the meantime.
                Suspend(rtb)
                Suspend(PnlOcurrencias)

                ' At most MaxFilasAMostrar matches are highlighted and listed, while the count
                ' label still reports the full total.
                If regMatches.Count > MaxFilasAMostrar Then
                    MsgBox("Demasiadas ocurrencias. Se mostrarán las " & MaxFilasAMostrar & " primeras.")
                    Call InicializaBarraDeProgreso(MaxFilasAMostrar)
                    For idx As Integer = 0 To MaxFilasAMostrar - 1
                        Dim m As Match = regMatches.Item(idx)
                        AñadeHighLight(m.Index, m.Length, colorResult)
                        Call RellenaPanelOcurrencias(m, alto)

                        ' alto grows by 54 for each listed match and is passed to
                        ' RellenaPanelOcurrencias with the next one.
                        alto += 54
                        BarraDeProgreso.PerformStep()
                    Next
                Else
                    Call InicializaBarraDeProgreso(regMatches.Count)

                    For Each m As Match In regMatches
                        AñadeHighLight(m.Index, m.Length, colorResult)
                        Call RellenaPanelOcurrencias(m, alto)

                        alto += 54
                        BarraDeProgreso.PerformStep()
                    Next
                End If

                Continua(rtb)
                Continua(PnlOcurrencias)
                ' Places the caret at the first match, even when the list was truncated.
                rtb.Select(regMatches.Item(0).Index, 0)
                rtb.ScrollToCaret()
                BarraDeProgreso.Visible = False
                PnlOcurrencias.Visible = True

            Else
                lblNumOcurrencias.Text = "No se encontraron ocurrencias"
            End If
        End If

    End Sub

#End Region

End Class
