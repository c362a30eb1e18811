' A Windows Forms window that examines the text in a rich text box and, depending on the selected
' tab, looks for repeated words, search matches, rhymes or statistics. The search button reads the
' case and accent options and copies the box text into allTexto. Except on the rhymes and
' statistics tabs, it then lowercases that copy and/or strips its accents before calling the tab's
' routine. Option values are restored from application settings on Load and written back on
' FormClosing. Suspend and Continua pause and resume a control's painting, and must be called as a
' pair, because Suspend alone leaves the control not redrawing.
Imports System.Text.RegularExpressions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class repeText
    Inherits System.Windows.Forms.Form

    Private WithEvents rtbOcurrencias As RichTextBox
    Dim mc As MatchCollection
    ''' <summary>
    ''' Each key maps to a HashSet, so Resultado entries that compare equal are stored once per key.
    ''' </summary>
    Dim dictResults As New Dictionary(Of String, HashSet(Of Resultado))
    Dim dictResultsRimas As New Dictionary(Of String, HashSet(Of Resultado))
    'diccionario que guarde la posición del primer elemento y hasta donde llega en el texto
    Dim dictHighlighted As New Dictionary(Of Integer, Integer)
    Dim ListadoFrasesRelacionadas As New List(Of String())
    Dim lvwColumnSorter As New ListViewColumnSorter()
    ''' <summary>
    ''' Working copy of rtb.Text, taken again on every search click so edits since the last search
    ''' are picked up.
    ''' </summary>
    Dim allTexto As String
    Dim IgnorarMayus As Boolean
    Dim IgnorarAcentos As Boolean
    Dim AutoCompleteCollection As New AutoCompleteStringCollection
    Dim opcionBusqueda As TipoBusqueda
    Dim opcionRepes As TipoBusqueda
    ''' <summary>
    ''' Starts True, so the repeats process counts as finished before any search has run.
    ''' </summary>
    Dim RepesCompleted As Boolean = True
    ''' <summary>
    ''' Cleared at the end of each search click, after the tab's routine has run.
    ''' </summary>
    Dim TextoAlterado As Boolean
    Dim valorEmpiece As Integer
    Dim valortermina As Integer
    Dim LongitudMinima As Integer
    Dim OffsetEmpiece As Integer
    Dim OffsetTermina As Integer
    Dim SeparacionMaxima As Integer
    Dim bolConsideraDistanciaEntreRepes As Boolean 'si o no
    Dim EsPDF As Boolean
    ''' <summary>
    ''' A pale green, used alongside colorResult, which is yellow.
    ''' </summary>
    Private ReadOnly colorTodos As Color = Color.FromArgb(220, 255, 220)
    Private ReadOnly colorResult As Color = Color.Yellow
    Private Const MaxFilasAMostrar As Integer = 300
    ''' <summary>
    ''' Win32 message that turns a window's redrawing off when wParam is zero and back on when it is
    ''' non-zero.
    ''' </summary>
    Private Const WM_SETREDRAW = &HB
    Public Shared Sub Suspend(ByVal control As Control)
        ' Both parameters are zero, so this message switches redrawing off for the control's
        ' window.
        Dim msg As Message = Message.Create(control.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
        Dim window As NativeWindow = NativeWindow.FromHandle(control.Handle)
        ' DefWndProc hands the message straight to the default window procedure rather than
        ' through the control's own message handling.
        window.DefWndProc(msg)
    End Sub
    Public Shared Sub Continua(ByVal control As Control)
        Dim wpar As New IntPtr(1)  ' Create a C "true" boolean as an IntPtr
        ' The only difference from Suspend is wParam = 1, which turns redrawing back on.
        Dim msg As Message = Message.Create(control.Handle, WM_SETREDRAW, wpar, IntPtr.Zero)
        Dim window As NativeWindow = NativeWindow.FromHandle(control.Handle)
        window.DefWndProc(msg)
        ' Anything drawn while painting was off never reached the screen, so the whole control is
        ' invalidated to force a full repaint.
        control.Invalidate()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub


#Region "procesa repes"
    Private Sub btnBusca_Click(sender As Object, e As EventArgs) Handles btnBusca.Click
        IgnorarMayus = chkMayus.Checked
        IgnorarAcentos = chkAcentos.Checked

        allTexto = rtb.Text

        ' The rhymes and statistics tabs get the text exactly as typed, so the case and accent
        ' options have no effect there.
        If TabControl.SelectedTab IsNot TabPageRimas AndAlso TabControl.SelectedTab IsNot TabPageStats Then
            'TabPageRimas usa títulos (remitidos por punto, máx. 2 frases)
            'TabPageStats estudia el texto con formato
            If IgnorarMayus Then
                'pasa a mninúsculas toda la búsqueda
                If IgnorarAcentos Then
                    'gestiona vocales acentuadas
                    allTexto = RemoveAccents(allTexto.ToLower)
                Else
                    allTexto = allTexto.ToLower
                End If
            Else
                If IgnorarAcentos Then
                    allTexto = RemoveAccents(allTexto)
                End If
            End If
        End If
        ' Dispatch is by the tab's Name string, so each case must match the designer name exactly.
        ' A tab with any other name runs nothing, but TextoAlterado is still cleared.
        Select Case TabControl.SelectedTab.Name
            Case "TabPageRepes"
                ProcesaRepes()
            Case "TabPageBusquedas"
                ProcesaBusqueda()
            Case "TabPageRimas"
                BuscaRimas()
            Case "TabPageStats"
                BuscaEstadisticas()
        End Select
        TextoAlterado = False
    End Sub

    Private Sub repeText_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.IgnoraMayus = chkMayus.Checked
        My.Settings.IgnoraAcentos = chkAcentos.Checked

        ' The values must stay in step with the Select in CargaSettings. If no radio button is
        ' checked, the previously stored ModoRepes is kept.
        If rbRepesExacto.Checked Then
            ' Each radio button maps to one ModoRepes value, the same mapping CargaSettings reads
            ' back.
            My.Settings.ModoRepes = ModoRepes.Exacto
        ElseIf rbRepesFrases.Checked Then
            My.Settings.ModoRepes = ModoRepes.Frases
        ElseIf rbRepesEmpiece.Checked Then
            My.Settings.ModoRepes = ModoRepes.Empiece
        ElseIf rbRepesTermina.Checked Then
            My.Settings.ModoRepes = ModoRepes.Termina
        End If
        ' The NumericUpDown values are Decimal and are converted implicitly to the settings'
        ' declared types.
        My.Settings.NumEmpieza = upDownEmpiece.Value
        My.Settings.NumTermina = upDownTermina.Value
        My.Settings.LngMinRepes = UpDwnLongitudRepes.Value
        My.Settings.ConsideraDistRepes = chkDistancia.Checked
        My.Settings.DistRepes = UpDwnDistanciaRepes.Value
        ' Without Save the changes last only for this session.
        My.Settings.Save()
    End Sub

    Private Sub repeText_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'recupera lo guardado en los settings de la aplicación
        CargaSettings()
        ' The same collection instance is shared, so entries added to AutoCompleteCollection later
        ' also appear as suggestions in tbBusqueda.
        tbBusqueda.AutoCompleteCustomSource = AutoCompleteCollection
    End Sub

    Private Sub CargaSettings()
        chkMayus.Checked = My.Settings.IgnoraMayus
        chkAcentos.Checked = My.Settings.IgnoraAcentos
        ' A stored value outside these four cases leaves every radio button as the designer set
        ' it.
        Select Case My.Settings.ModoRepes
            Case ModoRepes.Exacto
                rbRepesExacto.Checked = True
            Case ModoRepes.Frases
                rbRepesFrases.Checked = True
            Case ModoRepes.Empiece
                rbRepesEmpiece.Checked = True
            Case ModoRepes.Termina
                rbRepesTermina.Checked = True
        End Select
        ' NumericUpDown throws ArgumentOutOfRangeException if a stored value lies outside the
        ' control's Minimum to Maximum range.
        upDownEmpiece.Value = My.Settings.NumEmpieza
        upDownTermina.Value = My.Settings.NumTermina
        UpDwnLongitudRepes.Value = My.Settings.LngMinRepes
        chkDistancia.Checked = My.Settings.ConsideraDistRepes
        UpDwnDistanciaRepes.Value = My.Settings.DistRepes

    End Sub

    Private Sub chkDistancia_CheckedChanged(sender As Object, e As EventArgs) Handles chkDistancia.CheckedChanged
        ' The distance box is shown only while the checkbox is ticked, and the change is then
        ' passed on to CambioOpcionRepes.
        UpDwnDistanciaRepes.Visible = chkDistancia.Checked
        CambioOpcionRepes()
    End Sub

    Private Sub LinkCopiaRepes(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkCopia.LinkClicked
        'copia el contenido de la tabla de resultados para poder pegarla en cualquier otra aplicación, sin necesidad de verla en pantalla
        Dim lineaTexto As String = ""
        ' Column headers are not copied.
        For fila As Integer = 0 To lvRepes.Items.Count - 1
            For col As Integer = 0 To lvRepes.Items(fila).SubItems.Count - 1
                ' Each cell is written as a space, its text and a tab. For example, a row with
                ' "casa" and "3" becomes " casa<Tab> 3<Tab>" followed by a line break.
                lineaTexto = lineaTexto + " " + lvRepes.Items(fila).SubItems(col).Text + vbTab
            Next
            lineaTexto = lineaTexto + vbNewLine
        Next

        ' Clearing first means an empty table leaves the clipboard empty instead of holding older
        ' content.
        Clipboard.Clear()
        ' With no rows there is nothing to copy, and SetText refuses an empty text.
        If lineaTexto <> "" Then Clipboard.SetText(lineaTexto)
    End Sub
#End Region

#Region "TabPageBusqueda"

    Private Sub TrackBarZoom_Scroll(sender As Object, e As EventArgs) Handles TrackBarZoom.Scroll
        ' The division by 50 makes a track bar value of 50 normal size (1.0), 100 double size
        ' (2.0) and 25 half size (0.5).
        rtb.ZoomFactor = Convert.ToSingle(TrackBarZoom.Value / 50)
    End Sub

    Private Sub rtb_KeyDown(sender As Object, e As KeyEventArgs) Handles rtb.KeyDown
        ' KeyDown fires before the key changes the text, so results are removed as soon as any key
        ' is pressed, including keys that do not edit the text.
        BorraResultados()
    End Sub
#End Region

    Private Sub TabControl_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl.Selected
        'borra los Highlights que pudiera haber marcados en otro tab
        BorrarHighlights()

        ' The options group is disabled on the rhymes and statistics tabs, which matches
        ' btnBusca_Click skipping the case and accent handling for those two tabs.
        If e.TabPage Is TabPageRepes Then
            'TabPageRepes
            gbOpciones.Enabled = True
            btnBusca.Text = "Buscar"
        ElseIf e.TabPage Is TabPageRimas Then
            'TabPageRimas
            gbOpciones.Enabled = False
            btnBusca.Text = "Buscar"
        ElseIf e.TabPage Is TabPageBusquedas Then
            'TabPageBusquedas
            gbOpciones.Enabled = True
            btnBusca.Text = "Buscar"
        ElseIf e.TabPage Is TabPageStats Then
            'TabPageStats
            gbOpciones.Enabled = False
            ' Only the statistics tab changes the button's caption, to "Calcular". Every other tab
            ' sets it back to "Buscar".
            btnBusca.Text = "Calcular"
        End If
        ' Called after every tab switch, whichever tab was selected.
        CasoEsPDF()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BorrarTextoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BuscaRepesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBusca As System.Windows.Forms.Button
    Friend WithEvents gbOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents chkAcentos As System.Windows.Forms.CheckBox
    Friend WithEvents chkMayus As System.Windows.Forms.CheckBox
    Friend WithEvents chkDistancia As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageRimas As System.Windows.Forms.TabPage
    Friend WithEvents lblDistanciaEntreRimas As System.Windows.Forms.Label
    Friend WithEvents UpDownLongitudRimas As System.Windows.Forms.NumericUpDown
    Friend WithEvents lvRimas As System.Windows.Forms.ListView
    Friend WithEvents lblLongMinPalabra As System.Windows.Forms.Label
    Friend WithEvents UpDownDistanciaRimas As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColumnRimas As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageStats As System.Windows.Forms.TabPage
    Friend WithEvents lblLongParrafos As System.Windows.Forms.Label
    Friend WithEvents lblNumCaracteres As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl0 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents txtSecuenciaMasLarga As System.Windows.Forms.TextBox
    Friend WithEvents lblSecuenciaLarga As System.Windows.Forms.Label
    Friend WithEvents BarraDeProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNumParrafos As System.Windows.Forms.Label
    Friend WithEvents lblNumPalabras As System.Windows.Forms.Label
    Friend WithEvents ChartLongitudSecuencias As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents txtParrafoLargo As System.Windows.Forms.TextBox
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lblParrafoLargo As System.Windows.Forms.Label
    Friend WithEvents ChartLongitudParrafos As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lblAlfanumericos As System.Windows.Forms.Label
    Friend WithEvents lblNumPalabrasDistintas As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbBuscVarias As System.Windows.Forms.RadioButton
End Class
