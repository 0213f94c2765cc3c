<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizarAtoDigital
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualizarAtoDigital))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel_Geral = New System.Windows.Forms.TableLayoutPanel
        Me.Panel_Direita = New System.Windows.Forms.Panel
        Me.Panel_Central = New System.Windows.Forms.Panel
        Me.TabPrincipal = New System.Windows.Forms.TabControl
        Me.TabArquivos = New System.Windows.Forms.TabPage
        Me.tblLote_Miolo = New System.Windows.Forms.TableLayoutPanel
        Me.Panel_Filtro = New System.Windows.Forms.Panel
        Me.cmdVisualizarArquivo = New System.Windows.Forms.Button
        Me.cmdValidarTodos = New System.Windows.Forms.Button
        Me.cmdCaminho = New System.Windows.Forms.Button
        Me.lblCaminho = New System.Windows.Forms.Label
        Me.txtDiretorio = New System.Windows.Forms.TextBox
        Me.dgListaArquivos = New System.Windows.Forms.DataGridView
        Me.FLAGSTATUS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.STATUS = New System.Windows.Forms.DataGridViewImageColumn
        Me.NOME_ARQUIVO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TAMANHO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DATA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SELO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ALEATORIO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TABELIAO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.imgCertificado = New System.Windows.Forms.PictureBox
        Me.TabVisualizar = New System.Windows.Forms.TabPage
        Me.tlpMiolo = New System.Windows.Forms.TableLayoutPanel
        Me.AxAcroPDF1 = New AxAcroPDFLib.AxAcroPDF
        Me.Panel_Central_Nome_Arquivo = New System.Windows.Forms.Panel
        Me.lblArquivo = New System.Windows.Forms.Label
        Me.txtNomeArquivo = New System.Windows.Forms.TextBox
        Me.Panel_Rodape = New System.Windows.Forms.Panel
        Me.lblLegendaError = New System.Windows.Forms.Label
        Me.imgLegendaError = New System.Windows.Forms.PictureBox
        Me.lblLegendaOk = New System.Windows.Forms.Label
        Me.imgLegendaOk = New System.Windows.Forms.PictureBox
        Me.lblLegendaProcurar = New System.Windows.Forms.Label
        Me.imgPendente = New System.Windows.Forms.PictureBox
        Me.Panel_Cabecalho = New System.Windows.Forms.Panel
        Me.imgCabecalho = New System.Windows.Forms.PictureBox
        Me.imglst = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Panel_Geral.SuspendLayout()
        Me.Panel_Central.SuspendLayout()
        Me.TabPrincipal.SuspendLayout()
        Me.TabArquivos.SuspendLayout()
        Me.tblLote_Miolo.SuspendLayout()
        Me.Panel_Filtro.SuspendLayout()
        CType(Me.dgListaArquivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCertificado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabVisualizar.SuspendLayout()
        Me.tlpMiolo.SuspendLayout()
        CType(Me.AxAcroPDF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Central_Nome_Arquivo.SuspendLayout()
        Me.Panel_Rodape.SuspendLayout()
        CType(Me.imgLegendaError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLegendaOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPendente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Cabecalho.SuspendLayout()
        CType(Me.imgCabecalho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Geral
        '
        Me.Panel_Geral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Geral.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_Geral.ColumnCount = 2
        Me.Panel_Geral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel_Geral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.Panel_Geral.Controls.Add(Me.Panel_Direita, 1, 2)
        Me.Panel_Geral.Controls.Add(Me.Panel_Central, 0, 1)
        Me.Panel_Geral.Controls.Add(Me.Panel_Rodape, 0, 2)
        Me.Panel_Geral.Controls.Add(Me.Panel_Cabecalho, 0, 0)
        Me.Panel_Geral.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Geral.Name = "Panel_Geral"
        Me.Panel_Geral.RowCount = 3
        Me.Panel_Geral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.Panel_Geral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel_Geral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.Panel_Geral.Size = New System.Drawing.Size(827, 593)
        Me.Panel_Geral.TabIndex = 0
        '
        'Panel_Direita
        '
        Me.Panel_Direita.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Direita.BackColor = System.Drawing.SystemColors.Info
        Me.Panel_Direita.Location = New System.Drawing.Point(827, 540)
        Me.Panel_Direita.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Direita.Name = "Panel_Direita"
        Me.Panel_Direita.Size = New System.Drawing.Size(1, 30)
        Me.Panel_Direita.TabIndex = 4
        '
        'Panel_Central
        '
        Me.Panel_Central.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Central.Controls.Add(Me.TabPrincipal)
        Me.Panel_Central.Location = New System.Drawing.Point(3, 58)
        Me.Panel_Central.Name = "Panel_Central"
        Me.Panel_Central.Size = New System.Drawing.Size(821, 479)
        Me.Panel_Central.TabIndex = 5
        '
        'TabPrincipal
        '
        Me.TabPrincipal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPrincipal.Controls.Add(Me.TabArquivos)
        Me.TabPrincipal.Controls.Add(Me.TabVisualizar)
        Me.TabPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPrincipal.Location = New System.Drawing.Point(0, 6)
        Me.TabPrincipal.Name = "TabPrincipal"
        Me.TabPrincipal.SelectedIndex = 0
        Me.TabPrincipal.Size = New System.Drawing.Size(824, 476)
        Me.TabPrincipal.TabIndex = 4
        '
        'TabArquivos
        '
        Me.TabArquivos.Controls.Add(Me.tblLote_Miolo)
        Me.TabArquivos.Location = New System.Drawing.Point(4, 25)
        Me.TabArquivos.Name = "TabArquivos"
        Me.TabArquivos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArquivos.Size = New System.Drawing.Size(816, 447)
        Me.TabArquivos.TabIndex = 1
        Me.TabArquivos.Text = "       Arquivos       "
        Me.TabArquivos.UseVisualStyleBackColor = True
        '
        'tblLote_Miolo
        '
        Me.tblLote_Miolo.ColumnCount = 1
        Me.tblLote_Miolo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblLote_Miolo.Controls.Add(Me.Panel_Filtro, 0, 0)
        Me.tblLote_Miolo.Controls.Add(Me.dgListaArquivos, 0, 1)
        Me.tblLote_Miolo.Controls.Add(Me.imgCertificado, 0, 2)
        Me.tblLote_Miolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLote_Miolo.Location = New System.Drawing.Point(3, 3)
        Me.tblLote_Miolo.Name = "tblLote_Miolo"
        Me.tblLote_Miolo.RowCount = 4
        Me.tblLote_Miolo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblLote_Miolo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 73.51598!))
        Me.tblLote_Miolo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tblLote_Miolo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tblLote_Miolo.Size = New System.Drawing.Size(810, 441)
        Me.tblLote_Miolo.TabIndex = 4
        '
        'Panel_Filtro
        '
        Me.Panel_Filtro.Controls.Add(Me.cmdVisualizarArquivo)
        Me.Panel_Filtro.Controls.Add(Me.cmdValidarTodos)
        Me.Panel_Filtro.Controls.Add(Me.cmdCaminho)
        Me.Panel_Filtro.Controls.Add(Me.lblCaminho)
        Me.Panel_Filtro.Controls.Add(Me.txtDiretorio)
        Me.Panel_Filtro.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Filtro.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Filtro.Name = "Panel_Filtro"
        Me.Panel_Filtro.Size = New System.Drawing.Size(804, 24)
        Me.Panel_Filtro.TabIndex = 6
        '
        'cmdVisualizarArquivo
        '
        Me.cmdVisualizarArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVisualizarArquivo.Location = New System.Drawing.Point(662, 1)
        Me.cmdVisualizarArquivo.Name = "cmdVisualizarArquivo"
        Me.cmdVisualizarArquivo.Size = New System.Drawing.Size(137, 22)
        Me.cmdVisualizarArquivo.TabIndex = 8
        Me.cmdVisualizarArquivo.Text = "Validar e Visualizar"
        Me.cmdVisualizarArquivo.UseVisualStyleBackColor = True
        '
        'cmdValidarTodos
        '
        Me.cmdValidarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdValidarTodos.Location = New System.Drawing.Point(548, 1)
        Me.cmdValidarTodos.Name = "cmdValidarTodos"
        Me.cmdValidarTodos.Size = New System.Drawing.Size(108, 22)
        Me.cmdValidarTodos.TabIndex = 7
        Me.cmdValidarTodos.Text = "Validar Todos"
        Me.cmdValidarTodos.UseVisualStyleBackColor = True
        '
        'cmdCaminho
        '
        Me.cmdCaminho.Location = New System.Drawing.Point(517, 1)
        Me.cmdCaminho.Name = "cmdCaminho"
        Me.cmdCaminho.Size = New System.Drawing.Size(25, 22)
        Me.cmdCaminho.TabIndex = 6
        Me.cmdCaminho.Text = "..."
        Me.cmdCaminho.UseVisualStyleBackColor = True
        '
        'lblCaminho
        '
        Me.lblCaminho.AutoSize = True
        Me.lblCaminho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaminho.Location = New System.Drawing.Point(6, 3)
        Me.lblCaminho.Name = "lblCaminho"
        Me.lblCaminho.Size = New System.Drawing.Size(64, 16)
        Me.lblCaminho.TabIndex = 3
        Me.lblCaminho.Text = "Caminho:"
        Me.lblCaminho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDiretorio
        '
        Me.txtDiretorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiretorio.Location = New System.Drawing.Point(73, 1)
        Me.txtDiretorio.Name = "txtDiretorio"
        Me.txtDiretorio.Size = New System.Drawing.Size(435, 22)
        Me.txtDiretorio.TabIndex = 5
        '
        'dgListaArquivos
        '
        Me.dgListaArquivos.AllowUserToAddRows = False
        Me.dgListaArquivos.AllowUserToDeleteRows = False
        Me.dgListaArquivos.AllowUserToResizeColumns = False
        Me.dgListaArquivos.AllowUserToResizeRows = False
        Me.dgListaArquivos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgListaArquivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgListaArquivos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FLAGSTATUS, Me.STATUS, Me.NOME_ARQUIVO, Me.TAMANHO, Me.DATA, Me.SELO, Me.ALEATORIO, Me.TABELIAO})
        Me.dgListaArquivos.Location = New System.Drawing.Point(3, 29)
        Me.dgListaArquivos.MultiSelect = False
        Me.dgListaArquivos.Name = "dgListaArquivos"
        Me.dgListaArquivos.ReadOnly = True
        Me.dgListaArquivos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgListaArquivos.RowHeadersVisible = False
        Me.dgListaArquivos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgListaArquivos.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgListaArquivos.RowTemplate.Height = 50
        Me.dgListaArquivos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgListaArquivos.Size = New System.Drawing.Size(804, 356)
        Me.dgListaArquivos.TabIndex = 1
        '
        'FLAGSTATUS
        '
        Me.FLAGSTATUS.HeaderText = "FLAG"
        Me.FLAGSTATUS.Name = "FLAGSTATUS"
        Me.FLAGSTATUS.ReadOnly = True
        Me.FLAGSTATUS.Visible = False
        '
        'STATUS
        '
        Me.STATUS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.NullValue = Nothing
        Me.STATUS.DefaultCellStyle = DataGridViewCellStyle2
        Me.STATUS.HeaderText = "Status"
        Me.STATUS.Image = Global.VisualizadorAtosDigitais.My.Resources.Resources.find_32x32
        Me.STATUS.Name = "STATUS"
        Me.STATUS.ReadOnly = True
        Me.STATUS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.STATUS.Width = 50
        '
        'NOME_ARQUIVO
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NOME_ARQUIVO.DefaultCellStyle = DataGridViewCellStyle3
        Me.NOME_ARQUIVO.HeaderText = "Arquivo"
        Me.NOME_ARQUIVO.Name = "NOME_ARQUIVO"
        Me.NOME_ARQUIVO.ReadOnly = True
        Me.NOME_ARQUIVO.Width = 220
        '
        'TAMANHO
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TAMANHO.DefaultCellStyle = DataGridViewCellStyle4
        Me.TAMANHO.HeaderText = "Tamanho"
        Me.TAMANHO.Name = "TAMANHO"
        Me.TAMANHO.ReadOnly = True
        '
        'DATA
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DATA.DefaultCellStyle = DataGridViewCellStyle5
        Me.DATA.HeaderText = "Modificação"
        Me.DATA.Name = "DATA"
        Me.DATA.ReadOnly = True
        Me.DATA.Width = 180
        '
        'SELO
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SELO.DefaultCellStyle = DataGridViewCellStyle6
        Me.SELO.HeaderText = "Selo"
        Me.SELO.Name = "SELO"
        Me.SELO.ReadOnly = True
        Me.SELO.Width = 110
        '
        'ALEATORIO
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALEATORIO.DefaultCellStyle = DataGridViewCellStyle7
        Me.ALEATORIO.HeaderText = "Aleatório"
        Me.ALEATORIO.Name = "ALEATORIO"
        Me.ALEATORIO.ReadOnly = True
        Me.ALEATORIO.Width = 70
        '
        'TABELIAO
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TABELIAO.DefaultCellStyle = DataGridViewCellStyle8
        Me.TABELIAO.HeaderText = "Tabelião"
        Me.TABELIAO.Name = "TABELIAO"
        Me.TABELIAO.ReadOnly = True
        Me.TABELIAO.Width = 250
        '
        'imgCertificado
        '
        Me.imgCertificado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgCertificado.Image = Global.VisualizadorAtosDigitais.My.Resources.Resources.certificado
        Me.imgCertificado.Location = New System.Drawing.Point(770, 393)
        Me.imgCertificado.Name = "imgCertificado"
        Me.imgCertificado.Size = New System.Drawing.Size(37, 37)
        Me.imgCertificado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgCertificado.TabIndex = 7
        Me.imgCertificado.TabStop = False
        '
        'TabVisualizar
        '
        Me.TabVisualizar.Controls.Add(Me.tlpMiolo)
        Me.TabVisualizar.Location = New System.Drawing.Point(4, 25)
        Me.TabVisualizar.Name = "TabVisualizar"
        Me.TabVisualizar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVisualizar.Size = New System.Drawing.Size(816, 447)
        Me.TabVisualizar.TabIndex = 0
        Me.TabVisualizar.Text = " Visualizar e Validar "
        Me.TabVisualizar.UseVisualStyleBackColor = True
        '
        'tlpMiolo
        '
        Me.tlpMiolo.ColumnCount = 1
        Me.tlpMiolo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMiolo.Controls.Add(Me.AxAcroPDF1, 0, 1)
        Me.tlpMiolo.Controls.Add(Me.Panel_Central_Nome_Arquivo, 0, 0)
        Me.tlpMiolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMiolo.Location = New System.Drawing.Point(3, 3)
        Me.tlpMiolo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMiolo.Name = "tlpMiolo"
        Me.tlpMiolo.RowCount = 2
        Me.tlpMiolo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMiolo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMiolo.Size = New System.Drawing.Size(810, 441)
        Me.tlpMiolo.TabIndex = 0
        '
        'AxAcroPDF1
        '
        Me.AxAcroPDF1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxAcroPDF1.Enabled = True
        Me.AxAcroPDF1.Location = New System.Drawing.Point(3, 28)
        Me.AxAcroPDF1.Name = "AxAcroPDF1"
        Me.AxAcroPDF1.OcxState = CType(resources.GetObject("AxAcroPDF1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxAcroPDF1.Size = New System.Drawing.Size(804, 410)
        Me.AxAcroPDF1.TabIndex = 1
        '
        'Panel_Central_Nome_Arquivo
        '
        Me.Panel_Central_Nome_Arquivo.Controls.Add(Me.lblArquivo)
        Me.Panel_Central_Nome_Arquivo.Controls.Add(Me.txtNomeArquivo)
        Me.Panel_Central_Nome_Arquivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Central_Nome_Arquivo.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Central_Nome_Arquivo.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Central_Nome_Arquivo.Name = "Panel_Central_Nome_Arquivo"
        Me.Panel_Central_Nome_Arquivo.Size = New System.Drawing.Size(810, 25)
        Me.Panel_Central_Nome_Arquivo.TabIndex = 2
        '
        'lblArquivo
        '
        Me.lblArquivo.AutoSize = True
        Me.lblArquivo.Location = New System.Drawing.Point(3, 6)
        Me.lblArquivo.Name = "lblArquivo"
        Me.lblArquivo.Size = New System.Drawing.Size(140, 16)
        Me.lblArquivo.TabIndex = 5
        Me.lblArquivo.Text = "Arquivo de Ato Digital:"
        Me.lblArquivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNomeArquivo
        '
        Me.txtNomeArquivo.Location = New System.Drawing.Point(143, 1)
        Me.txtNomeArquivo.Name = "txtNomeArquivo"
        Me.txtNomeArquivo.Size = New System.Drawing.Size(466, 22)
        Me.txtNomeArquivo.TabIndex = 4
        '
        'Panel_Rodape
        '
        Me.Panel_Rodape.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Rodape.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel_Rodape.Controls.Add(Me.lblLegendaError)
        Me.Panel_Rodape.Controls.Add(Me.imgLegendaError)
        Me.Panel_Rodape.Controls.Add(Me.lblLegendaOk)
        Me.Panel_Rodape.Controls.Add(Me.imgLegendaOk)
        Me.Panel_Rodape.Controls.Add(Me.lblLegendaProcurar)
        Me.Panel_Rodape.Controls.Add(Me.imgPendente)
        Me.Panel_Rodape.Location = New System.Drawing.Point(0, 542)
        Me.Panel_Rodape.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Rodape.Name = "Panel_Rodape"
        Me.Panel_Rodape.Size = New System.Drawing.Size(827, 51)
        Me.Panel_Rodape.TabIndex = 6
        '
        'lblLegendaError
        '
        Me.lblLegendaError.AutoSize = True
        Me.lblLegendaError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendaError.ForeColor = System.Drawing.Color.Yellow
        Me.lblLegendaError.Location = New System.Drawing.Point(617, 17)
        Me.lblLegendaError.Name = "lblLegendaError"
        Me.lblLegendaError.Size = New System.Drawing.Size(173, 16)
        Me.lblLegendaError.TabIndex = 5
        Me.lblLegendaError.Text = "= Validação Reprovada"
        '
        'imgLegendaError
        '
        Me.imgLegendaError.Image = Global.VisualizadorAtosDigitais.My.Resources.Resources.error_64x64
        Me.imgLegendaError.Location = New System.Drawing.Point(577, 6)
        Me.imgLegendaError.Name = "imgLegendaError"
        Me.imgLegendaError.Size = New System.Drawing.Size(34, 34)
        Me.imgLegendaError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLegendaError.TabIndex = 4
        Me.imgLegendaError.TabStop = False
        '
        'lblLegendaOk
        '
        Me.lblLegendaOk.AutoSize = True
        Me.lblLegendaOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendaOk.ForeColor = System.Drawing.Color.Yellow
        Me.lblLegendaOk.Location = New System.Drawing.Point(370, 17)
        Me.lblLegendaOk.Name = "lblLegendaOk"
        Me.lblLegendaOk.Size = New System.Drawing.Size(163, 16)
        Me.lblLegendaOk.TabIndex = 3
        Me.lblLegendaOk.Text = "= Validação Aprovada"
        '
        'imgLegendaOk
        '
        Me.imgLegendaOk.Image = Global.VisualizadorAtosDigitais.My.Resources.Resources.ok_64x64
        Me.imgLegendaOk.Location = New System.Drawing.Point(330, 6)
        Me.imgLegendaOk.Name = "imgLegendaOk"
        Me.imgLegendaOk.Size = New System.Drawing.Size(34, 34)
        Me.imgLegendaOk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLegendaOk.TabIndex = 2
        Me.imgLegendaOk.TabStop = False
        '
        'lblLegendaProcurar
        '
        Me.lblLegendaProcurar.AutoSize = True
        Me.lblLegendaProcurar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendaProcurar.ForeColor = System.Drawing.Color.Yellow
        Me.lblLegendaProcurar.Location = New System.Drawing.Point(110, 17)
        Me.lblLegendaProcurar.Name = "lblLegendaProcurar"
        Me.lblLegendaProcurar.Size = New System.Drawing.Size(183, 16)
        Me.lblLegendaProcurar.TabIndex = 1
        Me.lblLegendaProcurar.Text = "= Pendente de Validação"
        '
        'imgPendente
        '
        Me.imgPendente.Image = Global.VisualizadorAtosDigitais.My.Resources.Resources.find_64x64
        Me.imgPendente.Location = New System.Drawing.Point(70, 6)
        Me.imgPendente.Name = "imgPendente"
        Me.imgPendente.Size = New System.Drawing.Size(34, 34)
        Me.imgPendente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPendente.TabIndex = 0
        Me.imgPendente.TabStop = False
        '
        'Panel_Cabecalho
        '
        Me.Panel_Cabecalho.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.Panel_Cabecalho.Controls.Add(Me.imgCabecalho)
        Me.Panel_Cabecalho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Cabecalho.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Cabecalho.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Cabecalho.Name = "Panel_Cabecalho"
        Me.Panel_Cabecalho.Size = New System.Drawing.Size(827, 55)
        Me.Panel_Cabecalho.TabIndex = 7
        '
        'imgCabecalho
        '
        Me.imgCabecalho.Image = CType(resources.GetObject("imgCabecalho.Image"), System.Drawing.Image)
        Me.imgCabecalho.InitialImage = CType(resources.GetObject("imgCabecalho.InitialImage"), System.Drawing.Image)
        Me.imgCabecalho.Location = New System.Drawing.Point(7, 3)
        Me.imgCabecalho.Name = "imgCabecalho"
        Me.imgCabecalho.Size = New System.Drawing.Size(750, 55)
        Me.imgCabecalho.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgCabecalho.TabIndex = 1
        Me.imgCabecalho.TabStop = False
        '
        'imglst
        '
        Me.imglst.ImageStream = CType(resources.GetObject("imglst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglst.TransparentColor = System.Drawing.Color.Transparent
        Me.imglst.Images.SetKeyName(0, "certificado.png")
        Me.imglst.Images.SetKeyName(1, "find_64x64.png")
        Me.imglst.Images.SetKeyName(2, "ok_64x64.png")
        Me.imglst.Images.SetKeyName(3, "error_64x64.png")
        Me.imglst.Images.SetKeyName(4, "find_32x32.PNG")
        Me.imglst.Images.SetKeyName(5, "ok_32x32.PNG")
        Me.imglst.Images.SetKeyName(6, "error_32x32.PNG")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewImageColumn2.HeaderText = "Status"
        Me.DataGridViewImageColumn2.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 50
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewImageColumn1.HeaderText = " "
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 20
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.NullValue = Nothing
        Me.DataGridViewImageColumn3.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewImageColumn3.HeaderText = "Status"
        Me.DataGridViewImageColumn3.Image = Global.VisualizadorAtosDigitais.My.Resources.Resources.find_32x32
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'VisualizarAtoDigital
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 590)
        Me.Controls.Add(Me.Panel_Geral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(750, 550)
        Me.Name = "VisualizarAtoDigital"
        Me.Text = "Visualizador/Validador Ato Digital"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_Geral.ResumeLayout(False)
        Me.Panel_Central.ResumeLayout(False)
        Me.TabPrincipal.ResumeLayout(False)
        Me.TabArquivos.ResumeLayout(False)
        Me.tblLote_Miolo.ResumeLayout(False)
        Me.tblLote_Miolo.PerformLayout()
        Me.Panel_Filtro.ResumeLayout(False)
        Me.Panel_Filtro.PerformLayout()
        CType(Me.dgListaArquivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCertificado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabVisualizar.ResumeLayout(False)
        Me.tlpMiolo.ResumeLayout(False)
        CType(Me.AxAcroPDF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Central_Nome_Arquivo.ResumeLayout(False)
        Me.Panel_Central_Nome_Arquivo.PerformLayout()
        Me.Panel_Rodape.ResumeLayout(False)
        Me.Panel_Rodape.PerformLayout()
        CType(Me.imgLegendaError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLegendaOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPendente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Cabecalho.ResumeLayout(False)
        Me.Panel_Cabecalho.PerformLayout()
        CType(Me.imgCabecalho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Geral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_Direita As System.Windows.Forms.Panel
    Friend WithEvents Panel_Central As System.Windows.Forms.Panel
    Friend WithEvents TabPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents TabVisualizar As System.Windows.Forms.TabPage
    Friend WithEvents TabArquivos As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Cabecalho As System.Windows.Forms.Panel
    Friend WithEvents imglst As System.Windows.Forms.ImageList
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblCaminho As System.Windows.Forms.Label
    Friend WithEvents tlpMiolo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AxAcroPDF1 As AxAcroPDFLib.AxAcroPDF
    Friend WithEvents Panel_Central_Nome_Arquivo As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblArquivo As System.Windows.Forms.Label
    Friend WithEvents txtNomeArquivo As System.Windows.Forms.TextBox
    Friend WithEvents tblLote_Miolo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgListaArquivos As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_Filtro As System.Windows.Forms.Panel
    Friend WithEvents cmdCaminho As System.Windows.Forms.Button
    Friend WithEvents txtDiretorio As System.Windows.Forms.TextBox
    Friend WithEvents imgCabecalho As System.Windows.Forms.PictureBox
    Friend WithEvents cmdValidarTodos As System.Windows.Forms.Button
    Friend WithEvents cmdVisualizarArquivo As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents imgCertificado As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Rodape As System.Windows.Forms.Panel
    Friend WithEvents imgPendente As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegendaError As System.Windows.Forms.Label
    Friend WithEvents imgLegendaError As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegendaOk As System.Windows.Forms.Label
    Friend WithEvents imgLegendaOk As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegendaProcurar As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FLAGSTATUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATUS As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents NOME_ARQUIVO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TAMANHO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SELO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ALEATORIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TABELIAO As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
