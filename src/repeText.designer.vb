Partial Class repeText
    Inherits System.Windows.Forms.Form

    '<summary>
    'Required method for Designer support - do not modify
    'the contents of this method with the code editor.
    '</summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(repeText))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.rtb = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuRtb = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarTextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BuscaRepesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarraDeProgreso = New System.Windows.Forms.ProgressBar()
        Me.btnBusca = New System.Windows.Forms.Button()
        Me.gbOpciones = New System.Windows.Forms.GroupBox()
        Me.chkAcentos = New System.Windows.Forms.CheckBox()
        Me.chkMayus = New System.Windows.Forms.CheckBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPageRepes = New System.Windows.Forms.TabPage()
        Me.chkDistancia = New System.Windows.Forms.CheckBox()
        Me.LinkCopia = New System.Windows.Forms.LinkLabel()
        Me.lblTruncado = New System.Windows.Forms.Label()
        Me.lvRepes = New System.Windows.Forms.ListView()
        Me.HeaderPalabra = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.HeaderNum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UpDwnLongitudRepes = New System.Windows.Forms.NumericUpDown()
        Me.LblDistancia = New System.Windows.Forms.Label()
        Me.lblLongitud = New System.Windows.Forms.Label()
        Me.UpDwnDistanciaRepes = New System.Windows.Forms.NumericUpDown()
        Me.PanelModoRepes = New System.Windows.Forms.Panel()
        Me.upDownTermina = New System.Windows.Forms.NumericUpDown()
        Me.rbRepesTermina = New System.Windows.Forms.RadioButton()
        Me.upDownEmpiece = New System.Windows.Forms.NumericUpDown()
        Me.rbRepesEmpiece = New System.Windows.Forms.RadioButton()
        Me.rbRepesExacto = New System.Windows.Forms.RadioButton()
        Me.rbRepesFrases = New System.Windows.Forms.RadioButton()
        Me.TabPageRimas = New System.Windows.Forms.TabPage()
        Me.lblDistanciaEntreRimas = New System.Windows.Forms.Label()
        Me.UpDownLongitudRimas = New System.Windows.Forms.NumericUpDown()
        Me.lvRimas = New System.Windows.Forms.ListView()
        Me.ColumnRimas = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblLongMinPalabra = New System.Windows.Forms.Label()
        Me.UpDownDistanciaRimas = New System.Windows.Forms.NumericUpDown()
        Me.TabPageBusquedas = New System.Windows.Forms.TabPage()
        Me.lblNumOcurrencias = New System.Windows.Forms.Label()
        Me.tbBusqueda = New System.Windows.Forms.TextBox()
        Me.PnlOcurrencias = New System.Windows.Forms.Panel()
        Me.gbTipoBusqueda = New System.Windows.Forms.GroupBox()
        Me.rbBuscVarias = New System.Windows.Forms.RadioButton()
        Me.rbBuscContiene = New System.Windows.Forms.RadioButton()
        Me.rbBuscRegEx = New System.Windows.Forms.RadioButton()
        Me.rbBuscExacta = New System.Windows.Forms.RadioButton()
        Me.rbBuscAprox = New System.Windows.Forms.RadioButton()
        Me.TabPageStats = New System.Windows.Forms.TabPage()
        Me.lblNumPalabrasDistintas = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblAlfanumericos = New System.Windows.Forms.Label()
        Me.ChartLongitudParrafos = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.txtParrafoLargo = New System.Windows.Forms.TextBox()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lblParrafoLargo = New System.Windows.Forms.Label()
        Me.ChartLongitudSecuencias = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblSecuenciaLarga = New System.Windows.Forms.Label()
        Me.txtSecuenciaMasLarga = New System.Windows.Forms.TextBox()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl0 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lblLongParrafos = New System.Windows.Forms.Label()
        Me.lblNumParrafos = New System.Windows.Forms.Label()
        Me.lblNumCaracteres = New System.Windows.Forms.Label()
        Me.lblNumPalabras = New System.Windows.Forms.Label()
        Me.MenuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.ArchivoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackBarZoom = New System.Windows.Forms.TrackBar()
        Me.LblZoom = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuRtb.SuspendLayout()
        Me.gbOpciones.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPageRepes.SuspendLayout()
        CType(Me.UpDwnLongitudRepes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDwnDistanciaRepes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelModoRepes.SuspendLayout()
        CType(Me.upDownTermina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.upDownEmpiece, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRimas.SuspendLayout()
        CType(Me.UpDownLongitudRimas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownDistanciaRimas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBusquedas.SuspendLayout()
        Me.gbTipoBusqueda.SuspendLayout()
        Me.TabPageStats.SuspendLayout()
        CType(Me.ChartLongitudParrafos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartLongitudSecuencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuPrincipal.SuspendLayout()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(24, 47)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.SplitContainer1.Panel1.Controls.Add(Me.rtb)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(24, 0, 0, 0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.BarraDeProgreso)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBusca)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbOpciones)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl)
        Me.SplitContainer1.Panel2MinSize = 240
        Me.SplitContainer1.Size = New System.Drawing.Size(1025, 653)
        Me.SplitContainer1.SplitterDistance = 650
        Me.SplitContainer1.TabIndex = 16
        '
        'rtb
        '
        Me.rtb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb.AutoWordSelection = True
        Me.rtb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb.ContextMenuStrip = Me.ContextMenuRtb
        Me.rtb.Location = New System.Drawing.Point(14, WM_SETREDRAW)
        Me.rtb.Margin = New System.Windows.Forms.Padding(0)
        Me.rtb.Name = "rtb"
        Me.rtb.Size = New System.Drawing.Size(626, 634)
        Me.rtb.TabIndex = 16
        Me.rtb.Text = ""
        '
        'ContextMenuRtb
        '
        Me.ContextMenuRtb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarToolStripMenuItem1, Me.PegarToolStripMenuItem1, Me.CortarToolStripMenuItem1, Me.ToolStripSeparator2, Me.BorrarTextoToolStripMenuItem, Me.ToolStripSeparator3, Me.BuscaRepesToolStripMenuItem})
        Me.ContextMenuRtb.Name = "ContextMenuRtb"
        Me.ContextMenuRtb.Size = New System.Drawing.Size(143, 126)
        '
        'CopiarToolStripMenuItem1
        '
        Me.CopiarToolStripMenuItem1.Name = "CopiarToolStripMenuItem1"
        Me.CopiarToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.CopiarToolStripMenuItem1.Text = "Copiar"
        '
        'PegarToolStripMenuItem1
        '
        Me.PegarToolStripMenuItem1.Name = "PegarToolStripMenuItem1"
        Me.PegarToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.PegarToolStripMenuItem1.Text = "Pegar"
        '
        'CortarToolStripMenuItem1
        '
        Me.CortarToolStripMenuItem1.Name = "CortarToolStripMenuItem1"
        Me.CortarToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.CortarToolStripMenuItem1.Text = "Cortar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(139, 6)
        '
        'BorrarTextoToolStripMenuItem
        '
        Me.BorrarTextoToolStripMenuItem.Name = "BorrarTextoToolStripMenuItem"
        Me.BorrarTextoToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.BorrarTextoToolStripMenuItem.Text = "Borrar todo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(139, 6)
        '
        'BuscaRepesToolStripMenuItem
        '
        Me.BuscaRepesToolStripMenuItem.Name = "BuscaRepesToolStripMenuItem"
        Me.BuscaRepesToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.BuscaRepesToolStripMenuItem.Text = "Busca Repes!"
        '
        'BarraDeProgreso
        '
        Me.BarraDeProgreso.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarraDeProgreso.Location = New System.Drawing.Point(0, 637)
        Me.BarraDeProgreso.Margin = New System.Windows.Forms.Padding(4)
        Me.BarraDeProgreso.Name = "BarraDeProgreso"
        Me.BarraDeProgreso.Size = New System.Drawing.Size(371, 16)
        Me.BarraDeProgreso.TabIndex = 31
        Me.BarraDeProgreso.Visible = False
        '
        'btnBusca
        '
        Me.btnBusca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBusca.Location = New System.Drawing.Point(278, 600)
        Me.btnBusca.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBusca.Name = "btnBusca"
        Me.btnBusca.Size = New System.Drawing.Size(80, 29)
        Me.btnBusca.TabIndex = 30
        Me.btnBusca.Text = "Buscar"
        Me.btnBusca.UseVisualStyleBackColor = True
        '
        'gbOpciones
        '
        Me.gbOpciones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOpciones.Controls.Add(Me.chkAcentos)
        Me.gbOpciones.Controls.Add(Me.chkMayus)
        Me.gbOpciones.Location = New System.Drawing.Point(18, 567)
        Me.gbOpciones.Margin = New System.Windows.Forms.Padding(4)
        Me.gbOpciones.Name = "gbOpciones"
        Me.gbOpciones.Padding = New System.Windows.Forms.Padding(4)
        Me.gbOpciones.Size = New System.Drawing.Size(233, 66)
        Me.gbOpciones.TabIndex = 27
        Me.gbOpciones.TabStop = False
        Me.gbOpciones.Text = "OPCIONES"
        '
        'chkAcentos
        '
        Me.chkAcentos.AutoSize = True
        Me.chkAcentos.Location = New System.Drawing.Point(13, 43)
        Me.chkAcentos.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAcentos.Name = "chkAcentos"
        Me.chkAcentos.Size = New System.Drawing.Size(111, 19)
        Me.chkAcentos.TabIndex = 1
        Me.chkAcentos.Text = "Ignorar acentos"
        Me.chkAcentos.UseVisualStyleBackColor = True
        '
        'chkMayus
        '
        Me.chkMayus.AutoSize = True
        Me.chkMayus.Location = New System.Drawing.Point(13, 22)
        Me.chkMayus.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMayus.Name = "chkMayus"
        Me.chkMayus.Size = New System.Drawing.Size(199, 19)
        Me.chkMayus.TabIndex = 0
        Me.chkMayus.Text = "Ignorar mayúsculas/minúsculas"
        Me.chkMayus.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.TabPageRepes)
        Me.TabControl.Controls.Add(Me.TabPageRimas)
        Me.TabControl.Controls.Add(Me.TabPageBusquedas)
        Me.TabControl.Controls.Add(Me.TabPageStats)
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(371, 559)
        Me.TabControl.TabIndex = 15
        '
        'TabPageRepes
        '
        Me.TabPageRepes.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageRepes.Controls.Add(Me.chkDistancia)
        Me.TabPageRepes.Controls.Add(Me.LinkCopia)
        Me.TabPageRepes.Controls.Add(Me.lblTruncado)
        Me.TabPageRepes.Controls.Add(Me.lvRepes)
        Me.TabPageRepes.Controls.Add(Me.UpDwnLongitudRepes)
        Me.TabPageRepes.Controls.Add(Me.LblDistancia)
        Me.TabPageRepes.Controls.Add(Me.lblLongitud)
        Me.TabPageRepes.Controls.Add(Me.UpDwnDistanciaRepes)
        Me.TabPageRepes.Controls.Add(Me.PanelModoRepes)
        Me.TabPageRepes.Location = New System.Drawing.Point(4, 24)
        Me.TabPageRepes.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageRepes.Name = "TabPageRepes"
        Me.TabPageRepes.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageRepes.Size = New System.Drawing.Size(363, 531)
        Me.TabPageRepes.TabIndex = 0
        Me.TabPageRepes.Text = "Repeticiones"
        '
        'chkDistancia
        '
        Me.chkDistancia.AutoSize = True
        Me.chkDistancia.Checked = True
        Me.chkDistancia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDistancia.Location = New System.Drawing.Point(14, 14)
        Me.chkDistancia.Name = "chkDistancia"
        Me.chkDistancia.Size = New System.Drawing.Size(223, 19)
        Me.chkDistancia.TabIndex = 26
        Me.chkDistancia.Text = "Distancia máxima entre ocurrencias"
        Me.chkDistancia.UseVisualStyleBackColor = True
        '
        'LinkCopia
        '
        Me.LinkCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkCopia.AutoSize = True
        Me.LinkCopia.Location = New System.Drawing.Point(249, 510)
        Me.LinkCopia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkCopia.Name = "LinkCopia"
        Me.LinkCopia.Size = New System.Drawing.Size(104, 15)
        Me.LinkCopia.TabIndex = 25
        Me.LinkCopia.TabStop = True
        Me.LinkCopia.Text = "Copia Resultados"
        '
        'lblTruncado
        '
        Me.lblTruncado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTruncado.AutoSize = True
        Me.lblTruncado.Location = New System.Drawing.Point(7, 511)
        Me.lblTruncado.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTruncado.Name = "lblTruncado"
        Me.lblTruncado.Size = New System.Drawing.Size(25, 15)
        Me.lblTruncado.TabIndex = 23
        Me.lblTruncado.Text = "- - -"
        '
        'lvRepes
        '
        Me.lvRepes.AllowColumnReorder = True
        Me.lvRepes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRepes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HeaderPalabra, Me.HeaderNum})
        Me.lvRepes.FullRowSelect = True
        Me.lvRepes.HideSelection = False
        Me.lvRepes.Location = New System.Drawing.Point(7, 166)
        Me.lvRepes.Margin = New System.Windows.Forms.Padding(4)
        Me.lvRepes.Name = "lvRepes"
        Me.lvRepes.Size = New System.Drawing.Size(348, 340)
        Me.lvRepes.TabIndex = 20
        Me.lvRepes.UseCompatibleStateImageBehavior = False
        Me.lvRepes.View = System.Windows.Forms.View.Details
        '
        'HeaderPalabra
        '
        Me.HeaderPalabra.Text = "Palabra"
        Me.HeaderPalabra.Width = 121
        '
        'HeaderNum
        '
        Me.HeaderNum.Text = "Repeticiones"
        Me.HeaderNum.Width = 100
        '
        'UpDwnLongitudRepes
        '
        Me.UpDwnLongitudRepes.Location = New System.Drawing.Point(158, 38)
        Me.UpDwnLongitudRepes.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDwnLongitudRepes.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDwnLongitudRepes.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.UpDwnLongitudRepes.Name = "UpDwnLongitudRepes"
        Me.UpDwnLongitudRepes.Size = New System.Drawing.Size(52, 21)
        Me.UpDwnLongitudRepes.TabIndex = 15
        Me.UpDwnLongitudRepes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UpDwnLongitudRepes.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'LblDistancia
        '
        Me.LblDistancia.AutoSize = True
        Me.LblDistancia.Location = New System.Drawing.Point(80, 14)
        Me.LblDistancia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDistancia.Name = "LblDistancia"
        Me.LblDistancia.Size = New System.Drawing.Size(140, 15)
        Me.LblDistancia.TabIndex = 18
        Me.LblDistancia.Text = "Distancia entre palabras"
        '
        'lblLongitud
        '
        Me.lblLongitud.AutoSize = True
        Me.lblLongitud.Location = New System.Drawing.Point(WM_SETREDRAW, 40)
        Me.lblLongitud.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLongitud.Name = "lblLongitud"
        Me.lblLongitud.Size = New System.Drawing.Size(145, 15)
        Me.lblLongitud.TabIndex = 16
        Me.lblLongitud.Text = "Longitud mínima palabra"
        '
        'UpDwnDistanciaRepes
        '
        Me.UpDwnDistanciaRepes.Location = New System.Drawing.Point(242, 15)
        Me.UpDwnDistanciaRepes.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDwnDistanciaRepes.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.UpDwnDistanciaRepes.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.UpDwnDistanciaRepes.Name = "UpDwnDistanciaRepes"
        Me.UpDwnDistanciaRepes.Size = New System.Drawing.Size(53, 21)
        Me.UpDwnDistanciaRepes.TabIndex = 17
        Me.UpDwnDistanciaRepes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.UpDwnDistanciaRepes, "Distancia máxima entre palabras. Si ""cero"" muestra todas las repeticiones")
        Me.UpDwnDistanciaRepes.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'PanelModoRepes
        '
        Me.PanelModoRepes.Controls.Add(Me.upDownTermina)
        Me.PanelModoRepes.Controls.Add(Me.rbRepesTermina)
        Me.PanelModoRepes.Controls.Add(Me.upDownEmpiece)
        Me.PanelModoRepes.Controls.Add(Me.rbRepesEmpiece)
        Me.PanelModoRepes.Controls.Add(Me.rbRepesExacto)
        Me.PanelModoRepes.Controls.Add(Me.rbRepesFrases)
        Me.PanelModoRepes.Location = New System.Drawing.Point(-4, 69)
        Me.PanelModoRepes.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelModoRepes.Name = "PanelModoRepes"
        Me.PanelModoRepes.Size = New System.Drawing.Size(360, 93)
        Me.PanelModoRepes.TabIndex = 14
        '
        'upDownTermina
        '
        Me.upDownTermina.Location = New System.Drawing.Point(151, 68)
        Me.upDownTermina.Margin = New System.Windows.Forms.Padding(4)
        Me.upDownTermina.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.upDownTermina.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.upDownTermina.Name = "upDownTermina"
        Me.upDownTermina.Size = New System.Drawing.Size(41, 21)
        Me.upDownTermina.TabIndex = 5
        Me.upDownTermina.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.upDownTermina, "Número de letras iguales al final")
        Me.upDownTermina.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.upDownTermina.Visible = False
        '
        'rbRepesTermina
        '
        Me.rbRepesTermina.AutoSize = True
        Me.rbRepesTermina.Location = New System.Drawing.Point(20, 68)
        Me.rbRepesTermina.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRepesTermina.Name = "rbRepesTermina"
        Me.rbRepesTermina.Size = New System.Drawing.Size(120, 19)
        Me.rbRepesTermina.TabIndex = 4
        Me.rbRepesTermina.Text = "Igual terminación"
        Me.rbRepesTermina.UseVisualStyleBackColor = True
        '
        'upDownEmpiece
        '
        Me.upDownEmpiece.Location = New System.Drawing.Point(150, 46)
        Me.upDownEmpiece.Margin = New System.Windows.Forms.Padding(4)
        Me.upDownEmpiece.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.upDownEmpiece.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.upDownEmpiece.Name = "upDownEmpiece"
        Me.upDownEmpiece.Size = New System.Drawing.Size(41, 21)
        Me.upDownEmpiece.TabIndex = 3
        Me.upDownEmpiece.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.upDownEmpiece, "Número de letras iguales al principio.")
        Me.upDownEmpiece.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.upDownEmpiece.Visible = False
        '
        'rbRepesEmpiece
        '
        Me.rbRepesEmpiece.AutoSize = True
        Me.rbRepesEmpiece.Location = New System.Drawing.Point(20, 46)
        Me.rbRepesEmpiece.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRepesEmpiece.Name = "rbRepesEmpiece"
        Me.rbRepesEmpiece.Size = New System.Drawing.Size(109, 19)
        Me.rbRepesEmpiece.TabIndex = 2
        Me.rbRepesEmpiece.Text = "Igual comienzo"
        Me.rbRepesEmpiece.UseVisualStyleBackColor = True
        '
        'rbRepesExacto
        '
        Me.rbRepesExacto.AutoSize = True
        Me.rbRepesExacto.Checked = True
        Me.rbRepesExacto.Location = New System.Drawing.Point(20, 4)
        Me.rbRepesExacto.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRepesExacto.Name = "rbRepesExacto"
        Me.rbRepesExacto.Size = New System.Drawing.Size(119, 19)
        Me.rbRepesExacto.TabIndex = 0
        Me.rbRepesExacto.TabStop = True
        Me.rbRepesExacto.Text = "Palabras exactas"
        Me.rbRepesExacto.UseVisualStyleBackColor = True
        '
        'rbRepesFrases
        '
        Me.rbRepesFrases.AutoSize = True
        Me.rbRepesFrases.Location = New System.Drawing.Point(20, 25)
        Me.rbRepesFrases.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRepesFrases.Name = "rbRepesFrases"
        Me.rbRepesFrases.Size = New System.Drawing.Size(62, 19)
        Me.rbRepesFrases.TabIndex = 1
        Me.rbRepesFrases.Text = "Frases"
        Me.rbRepesFrases.UseVisualStyleBackColor = True
        '
        'TabPageRimas
        '
        Me.TabPageRimas.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageRimas.Controls.Add(Me.lblDistanciaEntreRimas)
        Me.TabPageRimas.Controls.Add(Me.UpDownLongitudRimas)
        Me.TabPageRimas.Controls.Add(Me.lvRimas)
        Me.TabPageRimas.Controls.Add(Me.lblLongMinPalabra)
        Me.TabPageRimas.Controls.Add(Me.UpDownDistanciaRimas)
        Me.TabPageRimas.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRimas.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageRimas.Name = "TabPageRimas"
        Me.TabPageRimas.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageRimas.Size = New System.Drawing.Size(363, 533)
        Me.TabPageRimas.TabIndex = 2
        Me.TabPageRimas.Text = "Rimas"
        '
        'lblDistanciaEntreRimas
        '
        Me.lblDistanciaEntreRimas.AutoSize = True
        Me.lblDistanciaEntreRimas.Location = New System.Drawing.Point(12, 23)
        Me.lblDistanciaEntreRimas.Name = "lblDistanciaEntreRimas"
        Me.lblDistanciaEntreRimas.Size = New System.Drawing.Size(171, 15)
        Me.lblDistanciaEntreRimas.TabIndex = 32
        Me.lblDistanciaEntreRimas.Text = "Distancia máxima entre rimas"
        '
        'UpDownLongitudRimas
        '
        Me.UpDownLongitudRimas.Location = New System.Drawing.Point(192, 47)
        Me.UpDownLongitudRimas.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDownLongitudRimas.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownLongitudRimas.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.UpDownLongitudRimas.Name = "UpDownLongitudRimas"
        Me.UpDownLongitudRimas.Size = New System.Drawing.Size(53, 21)
        Me.UpDownLongitudRimas.TabIndex = 31
        Me.UpDownLongitudRimas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UpDownLongitudRimas.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lvRimas
        '
        Me.lvRimas.AllowColumnReorder = True
        Me.lvRimas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRimas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnRimas})
        Me.lvRimas.FullRowSelect = True
        Me.lvRimas.HideSelection = False
        Me.lvRimas.Location = New System.Drawing.Point(WM_SETREDRAW, 76)
        Me.lvRimas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvRimas.Name = "lvRimas"
        Me.lvRimas.Size = New System.Drawing.Size(340, 429)
        Me.lvRimas.TabIndex = 29
        Me.lvRimas.UseCompatibleStateImageBehavior = False
        Me.lvRimas.View = System.Windows.Forms.View.Details
        '
        'ColumnRimas
        '
        Me.ColumnRimas.Text = "Rimas"
        Me.ColumnRimas.Width = 200
        '
        'lblLongMinPalabra
        '
        Me.lblLongMinPalabra.AutoSize = True
        Me.lblLongMinPalabra.Location = New System.Drawing.Point(12, 49)
        Me.lblLongMinPalabra.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLongMinPalabra.Name = "lblLongMinPalabra"
        Me.lblLongMinPalabra.Size = New System.Drawing.Size(145, 15)
        Me.lblLongMinPalabra.TabIndex = 27
        Me.lblLongMinPalabra.Text = "Longitud mínima palabra"
        '
        'UpDownDistanciaRimas
        '
        Me.UpDownDistanciaRimas.Location = New System.Drawing.Point(192, 20)
        Me.UpDownDistanciaRimas.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDownDistanciaRimas.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownDistanciaRimas.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.UpDownDistanciaRimas.Name = "UpDownDistanciaRimas"
        Me.UpDownDistanciaRimas.Size = New System.Drawing.Size(53, 21)
        Me.UpDownDistanciaRimas.TabIndex = 28
        Me.UpDownDistanciaRimas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UpDownDistanciaRimas.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'TabPageBusquedas
        '
        Me.TabPageBusquedas.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageBusquedas.Controls.Add(Me.lblNumOcurrencias)
        Me.TabPageBusquedas.Controls.Add(Me.tbBusqueda)
        Me.TabPageBusquedas.Controls.Add(Me.PnlOcurrencias)
        Me.TabPageBusquedas.Controls.Add(Me.gbTipoBusqueda)
        Me.TabPageBusquedas.Location = New System.Drawing.Point(4, 24)
        Me.TabPageBusquedas.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageBusquedas.Name = "TabPageBusquedas"
        Me.TabPageBusquedas.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageBusquedas.Size = New System.Drawing.Size(363, 531)
        Me.TabPageBusquedas.TabIndex = 1
        Me.TabPageBusquedas.Text = "Buscar Texto"
        '
        'lblNumOcurrencias
        '
        Me.lblNumOcurrencias.AutoSize = True
        Me.lblNumOcurrencias.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNumOcurrencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumOcurrencias.Location = New System.Drawing.Point(4, 512)
        Me.lblNumOcurrencias.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumOcurrencias.Name = "lblNumOcurrencias"
        Me.lblNumOcurrencias.Size = New System.Drawing.Size(0, 15)
        Me.lblNumOcurrencias.TabIndex = 30
        '
        'tbBusqueda
        '
        Me.tbBusqueda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBusqueda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tbBusqueda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbBusqueda.Location = New System.Drawing.Point(14, 17)
        Me.tbBusqueda.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBusqueda.Name = "tbBusqueda"
        Me.tbBusqueda.Size = New System.Drawing.Size(334, 21)
        Me.tbBusqueda.TabIndex = 18
        '
        'PnlOcurrencias
        '
        Me.PnlOcurrencias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlOcurrencias.AutoScroll = True
        Me.PnlOcurrencias.Location = New System.Drawing.Point(14, 105)
        Me.PnlOcurrencias.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlOcurrencias.Name = "PnlOcurrencias"
        Me.PnlOcurrencias.Size = New System.Drawing.Size(335, 376)
        Me.PnlOcurrencias.TabIndex = 31
        '
        'gbTipoBusqueda
        '
        Me.gbTipoBusqueda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTipoBusqueda.Controls.Add(Me.rbBuscVarias)
        Me.gbTipoBusqueda.Controls.Add(Me.rbBuscContiene)
        Me.gbTipoBusqueda.Controls.Add(Me.rbBuscRegEx)
        Me.gbTipoBusqueda.Controls.Add(Me.rbBuscExacta)
        Me.gbTipoBusqueda.Controls.Add(Me.rbBuscAprox)
        Me.gbTipoBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTipoBusqueda.Location = New System.Drawing.Point(14, 34)
        Me.gbTipoBusqueda.Margin = New System.Windows.Forms.Padding(4)
        Me.gbTipoBusqueda.Name = "gbTipoBusqueda"
        Me.gbTipoBusqueda.Padding = New System.Windows.Forms.Padding(4)
        Me.gbTipoBusqueda.Size = New System.Drawing.Size(335, 63)
        Me.gbTipoBusqueda.TabIndex = 25
        Me.gbTipoBusqueda.TabStop = False
        '
        'rbBuscVarias
        '
        Me.rbBuscVarias.AutoSize = True
        Me.rbBuscVarias.Location = New System.Drawing.Point(85, 38)
        Me.rbBuscVarias.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBuscVarias.Name = "rbBuscVarias"
        Me.rbBuscVarias.Size = New System.Drawing.Size(97, 17)
        Me.rbBuscVarias.TabIndex = 30
        Me.rbBuscVarias.Text = "Varias palabras"
        Me.rbBuscVarias.UseVisualStyleBackColor = True
        '
        'rbBuscContiene
        '
        Me.rbBuscContiene.AutoSize = True
        Me.rbBuscContiene.Checked = True
        Me.rbBuscContiene.Location = New System.Drawing.Point(1, 16)
        Me.rbBuscContiene.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBuscContiene.Name = "rbBuscContiene"
        Me.rbBuscContiene.Size = New System.Drawing.Size(67, 17)
        Me.rbBuscContiene.TabIndex = 29
        Me.rbBuscContiene.TabStop = True
        Me.rbBuscContiene.Text = "Contiene"
        Me.rbBuscContiene.UseVisualStyleBackColor = True
        '
        'rbBuscRegEx
        '
        Me.rbBuscRegEx.AutoSize = True
        Me.rbBuscRegEx.Location = New System.Drawing.Point(188, 16)
        Me.rbBuscRegEx.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBuscRegEx.Name = "rbBuscRegEx"
        Me.rbBuscRegEx.Size = New System.Drawing.Size(106, 17)
        Me.rbBuscRegEx.TabIndex = 27
        Me.rbBuscRegEx.Text = "Expresión regular"
        Me.rbBuscRegEx.UseVisualStyleBackColor = True
        '
        'rbBuscExacta
        '
        Me.rbBuscExacta.AutoSize = True
        Me.rbBuscExacta.Location = New System.Drawing.Point(1, 40)
        Me.rbBuscExacta.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBuscExacta.Name = "rbBuscExacta"
        Me.rbBuscExacta.Size = New System.Drawing.Size(58, 17)
        Me.rbBuscExacta.TabIndex = 25
        Me.rbBuscExacta.Text = "Exacta"
        Me.rbBuscExacta.UseVisualStyleBackColor = True
        '
        'rbBuscAprox
        '
        Me.rbBuscAprox.AutoSize = True
        Me.rbBuscAprox.Location = New System.Drawing.Point(85, 16)
        Me.rbBuscAprox.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBuscAprox.Name = "rbBuscAprox"
        Me.rbBuscAprox.Size = New System.Drawing.Size(80, 17)
        Me.rbBuscAprox.TabIndex = 26
        Me.rbBuscAprox.Text = "Aproximada"
        Me.rbBuscAprox.UseVisualStyleBackColor = True
        '
        'TabPageStats
        '
        Me.TabPageStats.Controls.Add(Me.lblNumPalabrasDistintas)
        Me.TabPageStats.Controls.Add(Me.Label1)
        Me.TabPageStats.Controls.Add(Me.lbl1)
        Me.TabPageStats.Controls.Add(Me.lblAlfanumericos)
        Me.TabPageStats.Controls.Add(Me.ChartLongitudParrafos)
        Me.TabPageStats.Controls.Add(Me.lbl6)
        Me.TabPageStats.Controls.Add(Me.txtParrafoLargo)
        Me.TabPageStats.Controls.Add(Me.lbl5)
        Me.TabPageStats.Controls.Add(Me.lblParrafoLargo)
        Me.TabPageStats.Controls.Add(Me.ChartLongitudSecuencias)
        Me.TabPageStats.Controls.Add(Me.lblSecuenciaLarga)
        Me.TabPageStats.Controls.Add(Me.txtSecuenciaMasLarga)
        Me.TabPageStats.Controls.Add(Me.lbl4)
        Me.TabPageStats.Controls.Add(Me.lbl3)
        Me.TabPageStats.Controls.Add(Me.lbl0)
        Me.TabPageStats.Controls.Add(Me.lbl2)
        Me.TabPageStats.Controls.Add(Me.lblLongParrafos)
        Me.TabPageStats.Controls.Add(Me.lblNumParrafos)
        Me.TabPageStats.Controls.Add(Me.lblNumCaracteres)
        Me.TabPageStats.Controls.Add(Me.lblNumPalabras)
        Me.TabPageStats.Location = New System.Drawing.Point(4, 22)
        Me.TabPageStats.Name = "TabPageStats"
        Me.TabPageStats.Size = New System.Drawing.Size(363, 533)
        Me.TabPageStats.TabIndex = 3
        Me.TabPageStats.Text = "Estadísticas"
        Me.TabPageStats.UseVisualStyleBackColor = True
        '
        'lblNumPalabrasDistintas
        '
        Me.lblNumPalabrasDistintas.AutoSize = True
        Me.lblNumPalabrasDistintas.Location = New System.Drawing.Point(184, 78)
        Me.lblNumPalabrasDistintas.Name = "lblNumPalabrasDistintas"
        Me.lblNumPalabrasDistintas.Size = New System.Drawing.Size(14, 15)
        Me.lblNumPalabrasDistintas.TabIndex = 26
        Me.lblNumPalabrasDistintas.Text = "?"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(WM_SETREDRAW, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 15)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Palabras distintas:"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(WM_SETREDRAW, 38)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(175, 15)
        Me.lbl1.TabIndex = 24
        Me.lbl1.Text = "Caracteres alfanuméricos:"
        '
        'lblAlfanumericos
        '
        Me.lblAlfanumericos.AutoSize = True
        Me.lblAlfanumericos.Location = New System.Drawing.Point(184, 38)
        Me.lblAlfanumericos.Name = "lblAlfanumericos"
        Me.lblAlfanumericos.Size = New System.Drawing.Size(14, 15)
        Me.lblAlfanumericos.TabIndex = 23
        Me.lblAlfanumericos.Text = "?"
        '
        'ChartLongitudParrafos
        '
        Me.ChartLongitudParrafos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartLongitudParrafos.BorderlineColor = System.Drawing.Color.Black
        Me.ChartLongitudParrafos.BorderSkin.BorderColor = System.Drawing.Color.DarkRed
        Me.ChartLongitudParrafos.BorderSkin.BorderWidth = 4
        ChartArea7.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea7.AxisX.LabelStyle.Interval = 0.0R
        ChartArea7.AxisX.LabelStyle.IntervalOffset = 200.0R
        ChartArea7.AxisX.MajorGrid.Enabled = False
        ChartArea7.AxisX.MaximumAutoSize = 50.0!
        ChartArea7.AxisX2.MajorGrid.Enabled = False
        ChartArea7.AxisY.IsLabelAutoFit = False
        ChartArea7.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        ChartArea7.AxisY.LabelStyle.Interval = 0.0R
        ChartArea7.AxisY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea7.AxisY.LineWidth = 0
        ChartArea7.AxisY.MajorGrid.Enabled = False
        ChartArea7.AxisY.MajorGrid.Interval = 0.0R
        ChartArea7.AxisY.MajorGrid.LineColor = System.Drawing.SystemColors.ActiveBorder
        ChartArea7.AxisY.MajorGrid.LineWidth = 0
        ChartArea7.AxisY.MajorTickMark.Enabled = False
        ChartArea7.AxisY.MajorTickMark.Interval = 10.0R
        ChartArea7.AxisY.MaximumAutoSize = 50.0!
        ChartArea7.AxisY.ScaleBreakStyle.CollapsibleSpaceThreshold = 10
        ChartArea7.AxisY2.MajorGrid.Enabled = False
        ChartArea7.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea7.BorderWidth = 0
        ChartArea7.Name = "ChartArea1"
        Me.ChartLongitudParrafos.ChartAreas.Add(ChartArea7)
        Me.ChartLongitudParrafos.Location = New System.Drawing.Point(-22, 223)
        Me.ChartLongitudParrafos.Margin = New System.Windows.Forms.Padding(0)
        Me.ChartLongitudParrafos.Name = "ChartLongitudParrafos"
        Series7.ChartArea = "ChartArea1"
        Series7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series7.Name = "Series1"
        Me.ChartLongitudParrafos.Series.Add(Series7)
        Me.ChartLongitudParrafos.Size = New System.Drawing.Size(363, 59)
        Me.ChartLongitudParrafos.TabIndex = 22
        Me.ChartLongitudParrafos.Text = "Chart1"
        Me.ChartLongitudParrafos.Visible = False
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.Location = New System.Drawing.Point(10, 309)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(146, 15)
        Me.lbl6.TabIndex = 21
        Me.lbl6.Text = "Secuencia más larga:"
        '
        'txtParrafoLargo
        '
        Me.txtParrafoLargo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtParrafoLargo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParrafoLargo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtParrafoLargo.Location = New System.Drawing.Point(14, 164)
        Me.txtParrafoLargo.Multiline = True
        Me.txtParrafoLargo.Name = "txtParrafoLargo"
        Me.txtParrafoLargo.ReadOnly = True
        Me.txtParrafoLargo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtParrafoLargo.Size = New System.Drawing.Size(340, 58)
        Me.txtParrafoLargo.TabIndex = 19
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.Location = New System.Drawing.Point(10, 146)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(126, 15)
        Me.lbl5.TabIndex = 18
        Me.lbl5.Text = "Párrafo más largo:"
        '
        'lblParrafoLargo
        '
        Me.lblParrafoLargo.AutoSize = True
        Me.lblParrafoLargo.Location = New System.Drawing.Point(139, 145)
        Me.lblParrafoLargo.Name = "lblParrafoLargo"
        Me.lblParrafoLargo.Size = New System.Drawing.Size(14, 15)
        Me.lblParrafoLargo.TabIndex = 17
        Me.lblParrafoLargo.Text = "?"
        '
        'ChartLongitudSecuencias
        '
        Me.ChartLongitudSecuencias.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartLongitudSecuencias.BorderlineColor = System.Drawing.Color.Black
        Me.ChartLongitudSecuencias.BorderSkin.BorderColor = System.Drawing.Color.DarkRed
        Me.ChartLongitudSecuencias.BorderSkin.BorderWidth = 4
        ChartArea8.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea8.AxisX.LabelStyle.Interval = 0.0R
        ChartArea8.AxisX.LabelStyle.IntervalOffset = 200.0R
        ChartArea8.AxisX.MajorGrid.Enabled = False
        ChartArea8.AxisX.MaximumAutoSize = 50.0!
        ChartArea8.AxisX2.MajorGrid.Enabled = False
        ChartArea8.AxisY.IsLabelAutoFit = False
        ChartArea8.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!)
        ChartArea8.AxisY.LabelStyle.Interval = 0.0R
        ChartArea8.AxisY.LineWidth = 0
        ChartArea8.AxisY.MajorGrid.Enabled = False
        ChartArea8.AxisY.MajorGrid.Interval = 0.0R
        ChartArea8.AxisY.MajorGrid.LineColor = System.Drawing.SystemColors.ActiveBorder
        ChartArea8.AxisY.MajorTickMark.Enabled = False
        ChartArea8.AxisY.MajorTickMark.Interval = 10.0R
        ChartArea8.AxisY.MaximumAutoSize = 50.0!
        ChartArea8.AxisY.ScaleBreakStyle.CollapsibleSpaceThreshold = 10
        ChartArea8.AxisY2.MajorGrid.Enabled = False
        ChartArea8.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea8.BorderWidth = 0
        ChartArea8.Name = "ChartArea1"
        Me.ChartLongitudSecuencias.ChartAreas.Add(ChartArea8)
        Me.ChartLongitudSecuencias.Location = New System.Drawing.Point(-19, 387)
        Me.ChartLongitudSecuencias.Margin = New System.Windows.Forms.Padding(0)
        Me.ChartLongitudSecuencias.Name = "ChartLongitudSecuencias"
        Series8.ChartArea = "ChartArea1"
        Series8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series8.Name = "Series1"
        Me.ChartLongitudSecuencias.Series.Add(Series8)
        Me.ChartLongitudSecuencias.Size = New System.Drawing.Size(360, 59)
        Me.ChartLongitudSecuencias.TabIndex = 16
        Me.ChartLongitudSecuencias.Text = "Chart1"
        Me.ChartLongitudSecuencias.Visible = False
        '
        'lblSecuenciaLarga
        '
        Me.lblSecuenciaLarga.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSecuenciaLarga.AutoSize = True
        Me.lblSecuenciaLarga.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSecuenciaLarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecuenciaLarga.Location = New System.Drawing.Point(156, 311)
        Me.lblSecuenciaLarga.Name = "lblSecuenciaLarga"
        Me.lblSecuenciaLarga.Size = New System.Drawing.Size(13, 13)
        Me.lblSecuenciaLarga.TabIndex = 15
        Me.lblSecuenciaLarga.Text = "?"
        Me.lblSecuenciaLarga.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSecuenciaMasLarga
        '
        Me.txtSecuenciaMasLarga.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecuenciaMasLarga.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSecuenciaMasLarga.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtSecuenciaMasLarga.Location = New System.Drawing.Point(13, 328)
        Me.txtSecuenciaMasLarga.Multiline = True
        Me.txtSecuenciaMasLarga.Name = "txtSecuenciaMasLarga"
        Me.txtSecuenciaMasLarga.ReadOnly = True
        Me.txtSecuenciaMasLarga.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSecuenciaMasLarga.Size = New System.Drawing.Size(340, 58)
        Me.txtSecuenciaMasLarga.TabIndex = 14
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(WM_SETREDRAW, 118)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(111, 15)
        Me.lbl4.TabIndex = 9
        Me.lbl4.Text = "Longitud media:"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(WM_SETREDRAW, 98)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(65, 15)
        Me.lbl3.TabIndex = 8
        Me.lbl3.Text = "Párrafos:"
        '
        'lbl0
        '
        Me.lbl0.AutoSize = True
        Me.lbl0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl0.Location = New System.Drawing.Point(WM_SETREDRAW, 18)
        Me.lbl0.Name = "lbl0"
        Me.lbl0.Size = New System.Drawing.Size(134, 15)
        Me.lbl0.TabIndex = 7
        Me.lbl0.Text = "Total de caracteres:"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(WM_SETREDRAW, 58)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(68, 15)
        Me.lbl2.TabIndex = 6
        Me.lbl2.Text = "Palabras:"
        '
        'lblLongParrafos
        '
        Me.lblLongParrafos.AutoSize = True
        Me.lblLongParrafos.Location = New System.Drawing.Point(184, 118)
        Me.lblLongParrafos.Name = "lblLongParrafos"
        Me.lblLongParrafos.Size = New System.Drawing.Size(14, 15)
        Me.lblLongParrafos.TabIndex = 3
        Me.lblLongParrafos.Text = "?"
        '
        'lblNumParrafos
        '
        Me.lblNumParrafos.AutoSize = True
        Me.lblNumParrafos.Location = New System.Drawing.Point(184, 98)
        Me.lblNumParrafos.Name = "lblNumParrafos"
        Me.lblNumParrafos.Size = New System.Drawing.Size(14, 15)
        Me.lblNumParrafos.TabIndex = 2
        Me.lblNumParrafos.Text = "?"
        '
        'lblNumCaracteres
        '
        Me.lblNumCaracteres.AutoSize = True
        Me.lblNumCaracteres.Location = New System.Drawing.Point(184, 18)
        Me.lblNumCaracteres.Name = "lblNumCaracteres"
        Me.lblNumCaracteres.Size = New System.Drawing.Size(14, 15)
        Me.lblNumCaracteres.TabIndex = 1
        Me.lblNumCaracteres.Text = "?"
        '
        'lblNumPalabras
        '
        Me.lblNumPalabras.AutoSize = True
        Me.lblNumPalabras.Location = New System.Drawing.Point(184, 58)
        Me.lblNumPalabras.Name = "lblNumPalabras"
        Me.lblNumPalabras.Size = New System.Drawing.Size(14, 15)
        Me.lblNumPalabras.TabIndex = 0
        Me.lblNumPalabras.Text = "?"
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.BackColor = System.Drawing.Color.Transparent
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoMenuItem, Me.EdiciónToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuPrincipal.Location = New System.Drawing.Point(24, 23)
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuPrincipal.Size = New System.Drawing.Size(1025, 24)
        Me.MenuPrincipal.TabIndex = 17
        Me.MenuPrincipal.Text = "MenuStrip1"
        '
        'ArchivoMenuItem
        '
        Me.ArchivoMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirMenuItem, Me.SalirToolStripMenuItem})
        Me.ArchivoMenuItem.Name = "ArchivoMenuItem"
        Me.ArchivoMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ArchivoMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoMenuItem.Text = "Archivo"
        '
        'AbrirMenuItem
        '
        Me.AbrirMenuItem.Name = "AbrirMenuItem"
        Me.AbrirMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AbrirMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.AbrirMenuItem.Text = "Abrir"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarToolStripMenuItem, Me.PegarToolStripMenuItem, Me.CortarToolStripMenuItem, Me.ToolStripSeparator1, Me.SeleccionarTodoToolStripMenuItem, Me.BorrarToolStripMenuItem})
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        Me.EdiciónToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.EdiciónToolStripMenuItem.Text = "Edición"
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'PegarToolStripMenuItem
        '
        Me.PegarToolStripMenuItem.Name = "PegarToolStripMenuItem"
        Me.PegarToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+V"
        Me.PegarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.PegarToolStripMenuItem.Text = "Pegar"
        '
        'CortarToolStripMenuItem
        '
        Me.CortarToolStripMenuItem.Name = "CortarToolStripMenuItem"
        Me.CortarToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+X"
        Me.CortarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CortarToolStripMenuItem.Text = "Cortar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'SeleccionarTodoToolStripMenuItem
        '
        Me.SeleccionarTodoToolStripMenuItem.Name = "SeleccionarTodoToolStripMenuItem"
        Me.SeleccionarTodoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SeleccionarTodoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SeleccionarTodoToolStripMenuItem.Text = "Seleccionar todo"
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BorrarToolStripMenuItem.Text = "Borrar todo"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaToolStripMenuItem1, Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'AyudaToolStripMenuItem1
        '
        Me.AyudaToolStripMenuItem1.Name = "AyudaToolStripMenuItem1"
        Me.AyudaToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AyudaToolStripMenuItem1.Size = New System.Drawing.Size(138, 22)
        Me.AyudaToolStripMenuItem1.Text = "Ayuda"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de ..."
        '
        'TrackBarZoom
        '
        Me.TrackBarZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrackBarZoom.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBarZoom.Location = New System.Drawing.Point(60, 700)
        Me.TrackBarZoom.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBarZoom.Maximum = 100
        Me.TrackBarZoom.Minimum = 25
        Me.TrackBarZoom.Name = "TrackBarZoom"
        Me.TrackBarZoom.Size = New System.Drawing.Size(172, 45)
        Me.TrackBarZoom.TabIndex = 18
        Me.TrackBarZoom.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarZoom.Value = 50
        '
        'LblZoom
        '
        Me.LblZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblZoom.AutoSize = True
        Me.LblZoom.BackColor = System.Drawing.Color.Transparent
        Me.LblZoom.Location = New System.Drawing.Point(28, 700)
        Me.LblZoom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblZoom.Name = "LblZoom"
        Me.LblZoom.Size = New System.Drawing.Size(39, 15)
        Me.LblZoom.TabIndex = 19
        Me.LblZoom.Text = "Zoom"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 50
        '
        'repeText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1073, 723)
        Me.Controls.Add(Me.LblZoom)
        Me.Controls.Add(Me.TrackBarZoom)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "repeText"
        Me.Padding = New System.Windows.Forms.Padding(24, 23, 24, 23)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RepeTexto"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuRtb.ResumeLayout(False)
        Me.gbOpciones.ResumeLayout(False)
        Me.gbOpciones.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPageRepes.ResumeLayout(False)
        Me.TabPageRepes.PerformLayout()
        CType(Me.UpDwnLongitudRepes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDwnDistanciaRepes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelModoRepes.ResumeLayout(False)
        Me.PanelModoRepes.PerformLayout()
        CType(Me.upDownTermina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upDownEmpiece, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRimas.ResumeLayout(False)
        Me.TabPageRimas.PerformLayout()
        CType(Me.UpDownLongitudRimas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownDistanciaRimas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBusquedas.ResumeLayout(False)
        Me.TabPageBusquedas.PerformLayout()
        Me.gbTipoBusqueda.ResumeLayout(False)
        Me.gbTipoBusqueda.PerformLayout()
        Me.TabPageStats.ResumeLayout(False)
        Me.TabPageStats.PerformLayout()
        CType(Me.ChartLongitudParrafos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartLongitudSecuencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
