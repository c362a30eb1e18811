''' <summary>The rules that the jobs rest on, through the main window, related cases together.</summary>
Public Class ReglasTests

    <Fact>
    Sub SeparadorSilabas_SeparaYEncuentraLaVocalTonica()
        ' These are the expected indexes of the stressed vowel. A written accent decides: canción
        ' 5, árbol 0, lápiz 1. Without one, a word ending in a vowel, n or s is stressed on the
        ' next-to-last syllable: mañana 3, casa 1, cantan 1, lunes 1. Any other word is stressed
        ' on the last: reloj 3, ciudad 4, estoy 3, so a final y counts as a consonant.
        Dim palabras As String() = {"canción", "árbol", "lápiz", "mañana", "casa", "cantan", "lunes", "reloj", "ciudad", "estoy"}
        Dim esperadas As Integer() = {5, 0, 1, 3, 1, 1, 1, 3, 4, 3}
        Assert.Equal(esperadas, palabras.Select(Function(p) New SeparadorSilabas(p).PosVocalTonica).ToArray())
        ' an-he-lo and in-yec-to: the consonant before h or y closes the syllable before it.
        Assert.Equal({0, 2, 4}, New SeparadorSilabas("anhelo").PosicionSilabas)
        ' Each value is the index where a syllable starts: in at 0, yec at 2 and to at 5.
        Assert.Equal({0, 2, 5}, New SeparadorSilabas("inyecto").PosicionSilabas)
    End Sub

    <Fact>
    Sub Distancia_QuitaLasAparicionesAisladasYLasFilasQueQuedanSolas()
        Ui.Run(Sub()
                   Dim relleno As String = String.Join(" ", Enumerable.Repeat("uno", 20))
                   ' casa at words 0, 21 and 23; perro at words 1 and 24, too far apart.
                   Dim f As repeText = NuevoRepeText("casa perro " & relleno & " casa uno casa perro")
                   ' Two appearances count only within this many words of each other. With the
                   ' length at 4, uno is never listed, though it repeats 21 times.
                   f.UpDwnDistanciaRepes.Value = 10
                   f.UpDwnLongitudRepes.Value = 4
                   f.btnBusca.PerformClick()
                   ' The first casa has no partner within 10 words and is dropped, leaving 2. No
                   ' perro keeps a partner, so its row disappears entirely.
                   Assert.Equal({"casa 2"}, Filas(f.lvRepes))
                   f.chkDistancia.Checked = False
                   f.btnBusca.PerformClick()
                   ' Without the distance rule every appearance counts, and rows go from most to
                   ' fewest.
                   Assert.Equal({"casa 3", "perro 2"}, Filas(f.lvRepes))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Frases_DejanSoloLaMasLargaCuandoSeRepitenIgual()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("la casa roja. la casa roja. la casa roja.")
                   f.rbRepesFrases.Checked = True
                   f.UpDwnLongitudRepes.Value = 3
                   f.btnBusca.PerformClick()
                   ' The shorter phrases la casa and casa roja also occur three times. They are
                   ' left out because the longer phrase that holds them has the same count.
                   Assert.Equal({"la casa roja 3"}, Filas(f.lvRepes))
                   Assert.Equal("Frase", f.lvRepes.Columns(0).Text)
                   f.rtb.Text &= " la casa."
                   f.btnBusca.PerformClick()
                   ' The added phrase lifts la casa to 4, more than la casa roja, so it gets its
                   ' own row and comes first. Casa roja still ties at 3 and stays hidden.
                   Assert.Equal({"la casa 4", "la casa roja 3"}, Filas(f.lvRepes))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub EmpieceYTerminacion_AgrupanLasPalabrasPorSusLetras()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("cantaba un canto y cantar osito pito lorito")
                   f.rbRepesEmpiece.Checked = True
                   f.upDownEmpiece.Value = 3
                   f.btnBusca.PerformClick()
                   ' Each word of the group gets its own row with the group's size, not the shared
                   ' letters. The test sorts the rows because equal counts leave their order open.
                   Assert.Equal({"cantaba 3", "cantar 3", "canto 3"}, Filas(f.lvRepes).OrderBy(Function(x) x).ToArray())
                   f.lvRepes.Items(0).Selected = True
                   ' In a prefix group the label gives the shared letters followed by dots, not
                   ' the selected word as in exact mode.
                   Assert.Equal("can . . .", f.lblTruncado.Text)
                   Assert.True(f.lvRepes.Items.Cast(Of ListViewItem)().All(Function(i) i.Font.Bold))
                   f.rbRepesTermina.Checked = True
                   f.upDownTermina.Value = 3
                   f.btnBusca.PerformClick()
                   ' The last three letters, ito, group osito, pito and lorito. Cantaba, canto and
                   ' cantar each end differently.
                   Assert.Equal({"lorito 3", "osito 3", "pito 3"}, Filas(f.lvRepes).OrderBy(Function(x) x).ToArray())
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub BuscarTexto_ModosExactaAproximadaVariasYExpresion()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("El niño y la niña." & vbLf & "Los niños, las niñas y la niñera." & vbLf & "perro, casas, casa" & vbLf & "El actor, la actora y los actores; 12 y 345.")
                   f.TabControl.SelectedTab = f.TabPageBusquedas
                   Dim busca = Function(modo As RadioButton, texto As String) As String
                                   modo.Checked = True
                                   f.tbBusqueda.Text = texto
                                   f.btnBusca.PerformClick()
                                   Return f.lblNumOcurrencias.Text
                               End Function
                   ' Exacta matches only the whole word, so casas is not counted. Contiene, next,
                   ' also takes casas.
                   Assert.Equal("Se encontró 1 ocurrencia", busca(f.rbBuscExacta, "casa"))
                   Assert.Equal("Se encontraron 2 ocurrencias", busca(f.rbBuscContiene, "casa"))
                   ' Aproximada takes the inflected forms: niño, niña, niños and niñas but not
                   ' niñera, then actor, actora and actores.
                   Assert.Equal("Se encontraron 4 ocurrencias", busca(f.rbBuscAprox, "niño"))
                   Assert.Equal("Se encontraron 3 ocurrencias", busca(f.rbBuscAprox, "actor"))
                   ' Both comma-separated words are searched, and their matches add up to one
                   ' count.
                   Assert.Equal("Se encontraron 3 ocurrencias", busca(f.rbBuscVarias, "casa, perro"))
                   Dim perro As Integer = f.rtb.Text.IndexOf("perro")
                   ' Resaltados maps a start offset to a length. The highlight at perro's start
                   ' spans its 5 letters.
                   Assert.Equal(5, Resaltados(f)(perro))
                   ' 12 and 345 are the two runs of digits.
                   Assert.Equal("Se encontraron 2 ocurrencias", busca(f.rbBuscRegEx, "\d+"))
                   ' An unbalanced parenthesis makes an invalid pattern. The search reports no
                   ' occurrences instead of failing.
                   Assert.Equal("No se encontraron ocurrencias", busca(f.rbBuscRegEx, "(casa"))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub BuscarTexto_VacioAvisoDeExpresionYDemasiadasOcurrencias()
        Ui.Run(Sub()
                   ' 320 copies exceed the 300 results the panel shows.
                   Dim f As repeText = NuevoRepeText(String.Join(" ", Enumerable.Repeat("casa", 320)))
                   f.TabControl.SelectedTab = f.TabPageBusquedas
                   f.tbBusqueda.Text = ""
                   f.btnBusca.PerformClick()
                   ' An empty search text leaves the count label blank.
                   Assert.Equal("", f.lblNumOcurrencias.Text)
                   Dim mensaje As String = Nothing
                   ' The handler is set before the click that opens the dialog. It stores the
                   ' dialog's text for the check below.
                   AlAbrirse(Sub(dlg)
                                 mensaje = TextoDeMensaje(dlg)
                                 dlg.Close()
                             End Sub)
                   f.tbBusqueda.Text = "casa"
                   f.btnBusca.PerformClick()
                   Assert.Equal("Demasiadas ocurrencias. Se mostrarán las 300 primeras.", mensaje)
                   ' The label still gives the full count, while only 300 result controls are
                   ' built.
                   Assert.Equal("Se encontraron 320 ocurrencias", f.lblNumOcurrencias.Text)
                   Assert.Equal(300, f.PnlOcurrencias.Controls.Count)
                   ' With case ignored, \D would become \d: the user is warned and Cancel stops the search.
                   f.chkMayus.Checked = True
                   f.rbBuscRegEx.Checked = True
                   f.tbBusqueda.Text = "\D+"
                   AlAbrirse(Sub(dlg)
                                 mensaje = TextoDeMensaje(dlg)
                                 dlg.DialogResult = DialogResult.Cancel
                             End Sub)
                   f.btnBusca.PerformClick()
                   Assert.StartsWith("Está activa la opción de 'Ignorar mayúsculas/minúsculas'", mensaje)
                   ' After Cancel the panel is empty, so the 300 results of the previous search
                   ' are gone as well.
                   Assert.Equal(0, f.PnlOcurrencias.Controls.Count)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub IgnorarAcentos_IgualaLasVocalesMayusculasAcentuadas()
        Ui.Run(Sub()
                   Dim f As repeText = NuevoRepeText("Ángel y Angel; ÉL, EL y año, ano.")
                   f.chkAcentos.Checked = True
                   f.UpDwnLongitudRepes.Value = 3
                   f.btnBusca.PerformClick()
                   ' Ángel and Angel share a row. ÉL and EL are shorter than 3 letters. Año and
                   ' ano stay apart because ñ is not folded into n.
                   Assert.Equal({"Angel 2"}, Filas(f.lvRepes))
                   f.TabControl.SelectedTab = f.TabPageBusquedas
                   f.rbBuscExacta.Checked = True
                   f.tbBusqueda.Text = "EL"
                   f.btnBusca.PerformClick()
                   ' Exact search folds the accented capital too, so ÉL and EL both match.
                   Assert.Equal("Se encontraron 2 ocurrencias", f.lblNumOcurrencias.Text)
                   f.tbBusqueda.Text = "ano"
                   f.btnBusca.PerformClick()
                   ' Only ano matches: año is a different word even with accents ignored.
                   Assert.Equal("Se encontró 1 ocurrencia", f.lblNumOcurrencias.Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub Abrir_TextoRtfYUnDocQueNoSePuedeLeer()
        Ui.Run(Sub()
                   Dim carpeta As String = CarpetaTemporal()
                   Dim txt As String = Path.Combine(carpeta, "notas.TXT")
                   ' The text is written with Encoding.Default and must come back unchanged, ñ and
                   ' ú included. The upper-case extension must still be taken as text.
                   File.WriteAllText(txt, "El ñandú corre.", Text.Encoding.Default)
                   Dim rtf As String = Path.Combine(carpeta, "texto.rtf")
                   File.WriteAllText(rtf, "{\rtf1\ansi Hola desde RTF.\par}")
                   Dim doc As String = Path.Combine(carpeta, "viejo.doc")
                   File.WriteAllBytes(doc, {&HD0, &HCF, &H11, &HE0})
                   Dim f As repeText = NuevoRepeText()
                   ' Another program holds the file open for writing.
                   Using otro As New FileStream(txt, FileMode.Open, FileAccess.Write, FileShare.Read)
                       ' A dialog appears while this locked file is opened. Once it is closed, the
                       ' next check shows the text was still loaded.
                       Abre(f, txt, Sub(dlg) dlg.Close())
                   End Using
                   Assert.Equal("El ñandú corre.", f.rtb.Text)
                   Abre(f, rtf)
                   ' The RTF markup is interpreted, not shown as text. Trim drops any line break
                   ' around the result.
                   Assert.Equal("Hola desde RTF.", f.rtb.Text.Trim())
                   Dim mensaje As String = Nothing
                   Abre(f, doc, Sub(dlg)
                                    mensaje = TextoDeMensaje(dlg)
                                    dlg.Close()
                                End Sub)
                   Assert.Contains("viejo.doc", mensaje)
                   ' The message names the file and begins with the full type name of the
                   ' exception that Documents.Open throws for a file not ending in .docx.
                   Assert.StartsWith(GetType(NotSupportedException).ToString(), mensaje)
                   f.rtb.Text = "La casa y la casa"
                   f.btnBusca.PerformClick()
                   ' After the failed open, the window still searches the text normally.
                   Assert.Equal({"casa 2"}, Filas(f.lvRepes))
                   f.Close()
               End Sub)
    End Sub
End Class
