Imports System.Reflection
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

''' <summary>One test for each job of the program, through the main window as the program makes it.</summary>
Public Class TrabajosTests
    ''' <summary>
    ''' Casa appears three times and grande twice. La also appears twice but is never listed, and
    ''' several tests below rely on this.
    ''' </summary>
    Private Const Texto As String = "La casa grande tiene otra casa. La casa es grande."
    ''' <summary>
    ''' These are the program's saved settings. Tests here change, save, reset and reload them, so
    ''' their values outlive a single window.
    ''' </summary>
    Private Shared ReadOnly Ajustes As Global.Zenvito.RepeText.My.MySettings = Global.Zenvito.RepeText.My.MySettings.Default
    ''' <summary>
    ''' Four folders up from the test output folder, then into stubs.
    ''' </summary>
    Private Shared ReadOnly CarpetaStubs As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs"))

    <Fact>
    Sub Arranque_MuestraSplashYLuegoLaVentanaConLasOpcionesGuardadas()
        Ui.Run(Sub()
                   ' Settings are reset and saved before Run so the starting window reads exactly
                   ' these values. ModoRepes 3 is ModoRepes.Termina.
                   Ajustes.Reset()
                   Ajustes.ModoRepes = 3
                   Ajustes.NumTermina = 5
                   Ajustes.Save()
                   Dim vistos As New List(Of String)
                   Dim titulo As String = Nothing, termina As Boolean, numTermina As Decimal
                   ' A Windows.Forms timer ticks on the UI thread every 50 ms while Run blocks.
                   ' Each tick records the names of visible forms until the main window shows,
                   ' then closes that window so Run returns.
                   Dim reloj As New Windows.Forms.Timer With {.Interval = 50}
                   AddHandler reloj.Tick, Sub()
                                              vistos.AddRange(Application.OpenForms.Cast(Of Form)().Where(Function(fo) fo.Visible).Select(Function(fo) fo.Name))
                                              Dim principal As repeText = Application.OpenForms.OfType(Of repeText)().FirstOrDefault()
                                              If principal IsNot Nothing AndAlso principal.Visible Then
                                                  reloj.Stop()
                                                  titulo = principal.Text
                                                  termina = principal.rbRepesTermina.Checked
                                                  numTermina = principal.upDownTermina.Value
                                                  principal.Close()
                                              End If
                                          End Sub
                   reloj.Start()
                   Call New Global.Zenvito.RepeText.My.MyApplication().Run({})
                   ' The splash must be the first visible form seen.
                   Assert.Equal("Splash", vistos.First())
                   Assert.Equal("RepeTexto", titulo)
                   ' The saved mode 3 checks the Termina option and restores its letter count of
                   ' 5.
                   Assert.True(termina)
                   Assert.Equal(5D, numTermina)
               End Sub)
    End Sub

    <Fact>
    Sub Splash_MuestraLaImagenDelServidorYGuardaSuVinculo()
        Ui.Run(Sub()
                   Dim s As New Splash()
                   s.Show()
                   Application.DoEvents()
                   Assert.True(s.Visible)
                   Assert.Equal(New Size(470, 566), s.PictureBoxSplash.Image.Size)
                   ' The link that a click on the picture opens.
                   Dim vinculo As String = CStr(GetType(Splash).GetField("strVinculo", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(s))
                   ' The link held by the private field must equal the text of splash1.txt under
                   ' the stubs folder.
                   Assert.Equal(File.ReadAllText(Path.Combine(CarpetaStubs, "vendor-splash", "repetext", "splash", "splash1.txt")), vinculo)
                   ' Raising OnClick runs the picture's click handler. The test only needs it to
                   ' finish without throwing.
                   Lanza(s.PictureBoxSplash, "OnClick", EventArgs.Empty)
                   s.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Abrir_CargaUnDocumentoDeWordYRecuerdaLaCarpeta()
        Ui.Run(Sub()
                   Dim carpeta As String = CarpetaTemporal()
                   ' The upper-case extension must still be read as a Word document.
                   Dim ruta As String = Path.Combine(carpeta, "Carta.DOCX")
                   Using doc As WordprocessingDocument = WordprocessingDocument.Create(ruta, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                       doc.AddMainDocumentPart().Document = New Document(New Body(
                           New Paragraph(New Run(New Text("Primera línea con casa."))),
                           New Paragraph(New Run(New Text("Segunda línea con casa.")))))
                   End Using
                   Dim f As repeText = NuevoRepeText()
                   Abre(f, ruta)
                   ' Empty lines are dropped, so only the two paragraphs, one per line, are
                   ' compared.
                   Assert.Equal({"Primera línea con casa.", "Segunda línea con casa."}, f.rtb.Lines.Where(Function(l) l.Length > 0).ToArray())
                   f.btnBusca.PerformClick()
                   ' Con also appears twice but is not listed with the default settings. The test
                   ' sorts the rows because both counts are equal.
                   Assert.Equal({"casa 2", "línea 2"}, Filas(f.lvRepes).OrderBy(Function(x) x).ToArray())
                   ' Opening a file saves its folder as the start folder.
                   Assert.Equal(carpeta, Ajustes.CarpetaInicio)
                   Dim carpetaOfrecida As String = Nothing
                   ' Opening again shows the open dialog, whose folder box must hold the last
                   ' folder's name.
                   AlAbrirse(Sub(dlg)
                                 carpetaOfrecida = Controles(dlg).Single(Function(c) c.GetType().Name = "DirComboBox").Text
                                 dlg.Close()
                             End Sub)
                   f.AbrirMenuItem.PerformClick()
                   Assert.Equal(Path.GetFileName(carpeta), carpetaOfrecida)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Abrir_CargaUnPdfYLasEstadisticasSoloMuestranLosRecuentos()
        Ui.Run(Sub()
                   Dim ruta As String = Path.Combine(CarpetaTemporal(), "Informe.PDF")
                   Dim constructor As New UglyToad.PdfPig.Writer.PdfDocumentBuilder()
                   Dim fuente = constructor.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
                   ' Each line goes on its own A4 page, so the text spans two pages.
                   For Each linea As String In {"Una casa en la primera hoja", "Otra casa en la segunda hoja"}
                       constructor.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddText(linea, 12, New UglyToad.PdfPig.Core.PdfPoint(50, 700), fuente)
                   Next
                   File.WriteAllBytes(ruta, constructor.Build())
                   Dim f As repeText = NuevoRepeText()
                   Abre(f, ruta)
                   f.TabControl.SelectedTab = f.TabPageBusquedas
                   f.rbBuscExacta.Checked = True
                   f.tbBusqueda.Text = "casa"
                   f.btnBusca.PerformClick()
                   ' Both instances of casa are found in the text taken from the PDF.
                   Assert.Equal("Se encontraron 2 ocurrencias", f.lblNumOcurrencias.Text)
                   f.TabControl.SelectedTab = f.TabPageStats
                   f.btnBusca.PerformClick()
                   ' Six words on each page give 12.
                   Assert.Equal("12", f.lblNumPalabras.Text)
                   ' For a PDF the paragraph count and the paragraph-length chart are hidden.
                   Assert.False(f.lblNumParrafos.Visible)
                   Assert.False(f.ChartLongitudParrafos.Visible)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Repeticiones_ListaLasPalabrasRepetidasDeMasAMenos()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText(Texto)
                   f.btnBusca.PerformClick()
                   ' Rows go from most to fewest appearances.
                   Assert.Equal({"casa 3", "grande 2"}, Filas(f.lvRepes))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub SeleccionarRepeticion_ResaltaSusApariciones()
        Ui.Run(Sub()
                   ' With a distance of 2 words, the last "casa" (word 8) is too far from the others.
                   Dim f As repeText = NuevoRepeText("casa uno casa dos tres cuatro cinco seis casa")
                   f.UpDwnDistanciaRepes.Value = 2
                   f.btnBusca.PerformClick()
                   Assert.Equal({"casa 2"}, Filas(f.lvRepes))
                   f.lvRepes.Items(0).Selected = True
                   ' Selecting the row highlights every casa, including the far one at offset 41
                   ' that was not counted. 0, 9 and 41 are the character offsets of the three
                   ' words.
                   Assert.Equal({0, 9, 41}, Resaltados(f).Keys.OrderBy(Function(k) k).ToArray())
                   ' The caret moves to the first appearance.
                   Assert.Equal(0, f.rtb.SelectionStart)
                   Assert.Equal("casa", f.lblTruncado.Text)
                   f.lvRepes.Items(0).Selected = False
                   ' Deselecting the row clears all highlights.
                   Assert.Empty(Resaltados(f))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub OrdenarLista_PorColumnaAscendenteYDescendenteConNumeros()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText(String.Join(" ", Enumerable.Repeat("palabra", 10).Concat(Enumerable.Repeat("camino", 9))))
                   ' Without the distance rule, all 10 and all 9 appearances count.
                   f.chkDistancia.Checked = False
                   f.btnBusca.PerformClick()
                   Assert.Equal({"palabra 10", "camino 9"}, Filas(f.lvRepes))
                   ' A first click on the word column sorts ascending, camino before palabra. A
                   ' second click reverses the order.
                   Lanza(f.lvRepes, "OnColumnClick", New ColumnClickEventArgs(0))
                   Assert.Equal({"camino 9", "palabra 10"}, Filas(f.lvRepes))
                   Lanza(f.lvRepes, "OnColumnClick", New ColumnClickEventArgs(0))
                   Assert.Equal({"palabra 10", "camino 9"}, Filas(f.lvRepes))
                   ' The count column compares numbers: 9 comes before 10, whereas compared as
                   ' text 10 would come first.
                   Lanza(f.lvRepes, "OnColumnClick", New ColumnClickEventArgs(1))
                   Assert.Equal({"camino 9", "palabra 10"}, Filas(f.lvRepes))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub CopiaResultados_PoneLasFilasEnElPortapapeles()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText(Texto)
                   ' With no search done yet, the copy leaves the clipboard empty.
                   Lanza(f.LinkCopia, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkCopia.Links(0)))
                   Assert.Equal("", Clipboard.GetText())
                   f.btnBusca.PerformClick()
                   Lanza(f.LinkCopia, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkCopia.Links(0)))
                   ' Each cell is preceded by a space and followed by a tab, with a line break
                   ' after each row.
                   Assert.Equal(" casa" & vbTab & " 3" & vbTab & vbNewLine & " grande" & vbTab & " 2" & vbTab & vbNewLine, Clipboard.GetText())
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Rimas_ListaLasPalabrasQueRimanYLasResalta()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("Una mañana lejana cantaba la rana")
                   f.TabControl.SelectedTab = f.TabPageRimas
                   f.btnBusca.PerformClick()
                   ' Mañana, lejana and rana form one row joined by dashes. Cantaba and Una are
                   ' left out.
                   Assert.Equal({"mañana - lejana - rana"}, Filas(f.lvRimas))
                   f.lvRimas.Items(0).Selected = True
                   ' Offsets 4, 11 and 29 are where the three words start. The caret goes to the
                   ' first.
                   Assert.Equal({4, 11, 29}, Resaltados(f).Keys.OrderBy(Function(k) k).ToArray())
                   Assert.Equal(4, f.rtb.SelectionStart)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub BuscarTexto_CuentaResaltaYMuestraCadaAparicion()
        Ui.Run(Sub()
                   ' Twelve filler words separate each match from the next.
                   Dim relleno As String = String.Join(" ", Enumerable.Repeat("palabra", 12))
                   Dim f As repeText = NuevoRepeText("La casa " & relleno & " el casino " & relleno & " otra casa.")
                   f.TabControl.SelectedTab = f.TabPageBusquedas
                   f.tbBusqueda.Text = "cas"
                   ' Pressing Enter in the search box runs the search, as the button does.
                   Lanza(f.tbBusqueda, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                   ' Cas is found inside casa, casino and casa.
                   Assert.Equal("Se encontraron 3 ocurrencias", f.lblNumOcurrencias.Text)
                   Assert.Equal(3, Resaltados(f).Count)
                   Assert.Equal(3, f.PnlOcurrencias.Controls.Count)
                   ' The caret lands on the first match, right after "La ".
                   Assert.Equal(3, f.rtb.SelectionStart)
                   Dim ultimo As RichTextBox = Controles(f.PnlOcurrencias.Controls(2)).OfType(Of RichTextBox)().Single()
                   Lanza(ultimo, "OnClick", EventArgs.Empty)
                   ' Each result control holds a piece of the text. Clicking the last one moves
                   ' the caret to where its text lies in the document, past the first match.
                   Assert.Equal(f.rtb.Text.IndexOf(ultimo.Text), f.rtb.SelectionStart)
                   Assert.True(f.rtb.SelectionStart > 3)
                   ' The search text is added to the box's autocomplete list.
                   Assert.Contains("cas", f.tbBusqueda.AutoCompleteCustomSource.Cast(Of String)())
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Estadisticas_CuentaYDibujaLasLongitudes()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("Uno dos." & vbLf & "Tres cuatro cinco seis. Siete ocho." & vbLf & "Nueve diez once.")
                   f.TabControl.SelectedTab = f.TabPageStats
                   f.btnBusca.PerformClick()
                   ' The 61 characters count both line feeds: 8 + 1 + 35 + 1 + 16.
                   Assert.Equal("61", f.lblNumCaracteres.Text)
                   Assert.Equal("11", f.lblNumPalabras.Text)
                   Assert.Equal("11", f.lblNumPalabrasDistintas.Text)
                   Assert.Equal("3", f.lblNumParrafos.Text)
                   ' 11 words in 3 paragraphs is about 3.67, shown rounded as 4.
                   Assert.Equal("4 palabras / párrafo", f.lblLongParrafos.Text)
                   ' The middle paragraph is the longest: its 35 characters plus its line feed,
                   ' and six words.
                   Assert.Equal("36 caracteres; 6 palabras", f.lblParrafoLargo.Text)
                   ' Sentences split at periods. "Tres cuatro cinco seis." is the longest, with 23
                   ' characters and 4 words.
                   Assert.Equal("23 caracteres; 4 palabras", f.lblSecuenciaLarga.Text)
                   Dim puntos = f.ChartLongitudParrafos.Series.Single().Points
                   ' Each paragraph's length includes its closing line feed (8 + 1 and 35 + 1).
                   ' The last paragraph has none (16).
                   Assert.Equal({9.0, 36.0, 16.0}, puntos.Select(Function(p) p.YValues(0)).ToArray())
                   ' The four sentences give one point each.
                   Assert.Equal(4, f.ChartLongitudSecuencias.Series.Single().Points.Count)
                   Lanza(f.txtParrafoLargo, "OnClick", EventArgs.Empty)
                   ' Clicking the longest-paragraph box highlights that paragraph once, from
                   ' offset 9, right after "Uno dos." and its line feed.
                   Assert.Equal(9, Resaltados(f).Single().Key)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Opciones_IgnoranMayusculasYAcentos()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("Árbol árbol ARBOL arbol")
                   f.chkMayus.Checked = True
                   f.chkAcentos.Checked = True
                   f.btnBusca.PerformClick()
                   ' With both options on, all four forms make one row, written in lower case
                   ' without accents.
                   Assert.Equal({"arbol 4"}, Filas(f.lvRepes))
                   f.TabControl.SelectedTab = f.TabPageBusquedas
                   f.rbBuscExacta.Checked = True
                   f.tbBusqueda.Text = "ÁRBOL"
                   f.btnBusca.PerformClick()
                   ' The search text is folded the same way, so ÁRBOL matches all four.
                   Assert.Equal("Se encontraron 4 ocurrencias", f.lblNumOcurrencias.Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub OpcionesGuardadas_VuelvenAlAbrirDeNuevo()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText()
                   f.rbRepesEmpiece.Checked = True
                   f.upDownEmpiece.Value = 6
                   f.UpDwnLongitudRepes.Value = 7
                   f.chkDistancia.Checked = False
                   f.chkAcentos.Checked = True
                   ' Closing saves these options, and the new window must show them again.
                   f.Close()
                   Dim g As New repeText()
                   g.Show()
                   Assert.True(g.rbRepesEmpiece.Checked)
                   Assert.Equal(6D, g.upDownEmpiece.Value)
                   Assert.Equal(7D, g.UpDwnLongitudRepes.Value)
                   Assert.False(g.chkDistancia.Checked)
                   Assert.True(g.chkAcentos.Checked)
                   g.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Edicion_CopiaPegaCortaSeleccionaYBorra()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText(Texto)
                   f.btnBusca.PerformClick()
                   f.SeleccionarTodoToolStripMenuItem.PerformClick()
                   f.CortarToolStripMenuItem1.PerformClick()
                   ' Cutting the whole text also empties the results list.
                   Assert.Equal("", f.rtb.Text)
                   Assert.Empty(Filas(f.lvRepes))
                   f.PegarToolStripMenuItem.PerformClick()
                   ' TrimEnd ignores any trailing line break left by the paste.
                   Assert.Equal(Texto, f.rtb.Text.TrimEnd())
                   f.SeleccionarTodoToolStripMenuItem.PerformClick()
                   f.CopiarToolStripMenuItem.PerformClick()
                   Assert.Equal(Texto, Clipboard.GetText().TrimEnd())
                   f.BorrarTextoToolStripMenuItem.PerformClick()
                   Assert.Equal("", f.rtb.Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub BuscaRepes_BuscaRepeticionesEnElTextoActual()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText(Texto)
                   f.TabControl.SelectedTab = f.TabPageStats
                   ' The menu command finds repetitions even while the statistics tab is selected.
                   f.BuscaRepesToolStripMenuItem.PerformClick()
                   Assert.Equal({"casa 3", "grande 2"}, Filas(f.lvRepes))
                   f.rtb.Text = "otra otra otra"
                   ' A second run searches the new text, not the previous one.
                   f.BuscaRepesToolStripMenuItem.PerformClick()
                   Assert.Equal({"otra 3"}, Filas(f.lvRepes))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Zoom_VaDeLaMitadAlDoble()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText(Texto)
                   f.TrackBarZoom.Value = f.TrackBarZoom.Maximum
                   ' Setting Value alone does not raise Scroll, so OnScroll is raised by hand. The
                   ' maximum gives zoom 2 and the minimum gives 0.5.
                   Lanza(f.TrackBarZoom, "OnScroll", EventArgs.Empty)
                   Assert.Equal(2.0F, f.rtb.ZoomFactor)
                   f.TrackBarZoom.Value = f.TrackBarZoom.Minimum
                   Lanza(f.TrackBarZoom, "OnScroll", EventArgs.Empty)
                   Assert.Equal(0.5F, f.rtb.ZoomFactor)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Ayuda_AbreElFicheroDeAyudaEnElVisor()
        ' This is the program's output folder: back from the test output to the repository, then
        ' src/bin, the same configuration folder name and net48.
        Dim programa As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "bin", New DirectoryInfo(AppContext.BaseDirectory).Parent.Name, "net48"))
        ' Chmls lists the entries of the help file, which must include the main page.
        Dim chmls As Process = Process.Start(New ProcessStartInfo("chmls", "list " & Path.Combine(programa, "repeText.chm")) With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Assert.Contains("/repeText.html", chmls.StandardOutput.ReadToEnd())
        Ui.Run(Sub()
                   Dim carpeta As String = CarpetaTemporal()
                   Dim salida As String = Path.Combine(carpeta, "visor.txt")
                   ' MONO_HELP_VIEWER points at the script made by Guion. The file it writes must
                   ' end with the help file's name.
                   Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Guion(carpeta, "visor", salida))
                   Dim anterior As String = Environment.CurrentDirectory
                   ' The working folder becomes the program folder, where repeText.chm lies, and
                   ' is put back after the check.
                   Environment.CurrentDirectory = programa
                   Dim f As repeText = NuevoRepeText()
                   f.AyudaToolStripMenuItem1.PerformClick()
                   Assert.EndsWith("repeText.chm", EsperaFichero(salida))
                   Environment.CurrentDirectory = anterior
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub AcercaDe_MuestraNombreVersionYCompania()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText()
                   Dim textos As String() = Nothing
                   Dim dialogo As frmAcercaDe = Nothing
                   AlAbrirse(Sub(dlg)
                                 dialogo = CType(dlg, frmAcercaDe)
                                 textos = Controles(dlg).OfType(Of Label)().Select(Function(l) l.Text).ToArray()
                                 ' Accepting inside the handler closes the dialog, so the menu
                                 ' click below returns.
                                 dialogo.btnAceptar.PerformClick()
                             End Sub)
                   f.AcercaDeToolStripMenuItem.PerformClick()
                   ' The labels, in order, are the product name, Versión followed by the assembly
                   ' version, and the company.
                   Assert.Equal({"RepeTexto", "Versión " & GetType(repeText).Assembly.GetName().Version.ToString(), "Zenvito"}, textos)
                   Assert.False(dialogo.Visible)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Salir_TerminaYGuardaLasOpciones()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText()
                   f.chkMayus.Checked = True
                   f.SalirToolStripMenuItem.PerformClick()
                   ' DoEvents lets the closing finish before the checks.
                   Application.DoEvents()
                   Assert.False(f.Visible)
                   ' Reload drops the values in memory and reads the saved ones, so the check sees
                   ' only what closing stored.
                   Ajustes.Reload()
                   Assert.True(Ajustes.IgnoraMayus)
               End Sub)
    End Sub
End Class
