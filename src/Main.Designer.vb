<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.DataGridViewTs = New System.Windows.Forms.DataGridView
        Me.XVal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.YVal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TVal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBoxFT = New System.Windows.Forms.GroupBox
        Me.ButtonRemFT = New System.Windows.Forms.Button
        Me.ButtonCargaFT = New System.Windows.Forms.Button
        Me.ListBoxFTs = New System.Windows.Forms.ListBox
        Me.ButtonDelFT = New System.Windows.Forms.Button
        Me.TextBoxTs = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBoxAcel = New System.Windows.Forms.GroupBox
        Me.ButtonDelAcel = New System.Windows.Forms.Button
        Me.ButtonLoadAcelFile = New System.Windows.Forms.Button
        Me.ButtonSupAcel = New System.Windows.Forms.Button
        Me.ButtonAddAcel = New System.Windows.Forms.Button
        Me.ListBoxAcel = New System.Windows.Forms.ListBox
        Me.TextBoxAcel = New System.Windows.Forms.TextBox
        Me.GroupBoxPer = New System.Windows.Forms.GroupBox
        Me.ButtonDelPer = New System.Windows.Forms.Button
        Me.ButtonLoadPerFile = New System.Windows.Forms.Button
        Me.ButtonSupPer = New System.Windows.Forms.Button
        Me.ButtonAddPerEst = New System.Windows.Forms.Button
        Me.ListBoxTEst = New System.Windows.Forms.ListBox
        Me.TextBoxPerEst = New System.Windows.Forms.TextBox
        Me.GrFT = New ZedGraph.ZedGraphControl
        Me.ButtonGeneraFT = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.PictureBoxIsoPeriodos = New System.Windows.Forms.PictureBox
        Me.PropertyGridMalla = New System.Windows.Forms.PropertyGrid
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonCrearMalla = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButtonCargarMalla = New System.Windows.Forms.ToolStripButton
        Me.ToolStripTextBoxIsoperiodos = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripButtonSwitch = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridViewTs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFT.SuspendLayout()
        Me.GroupBoxAcel.SuspendLayout()
        Me.GroupBoxPer.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.PictureBoxIsoPeriodos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewTs
        '
        Me.DataGridViewTs.AllowUserToAddRows = False
        Me.DataGridViewTs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.XVal, Me.YVal, Me.TVal})
        Me.DataGridViewTs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewTs.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewTs.Name = "DataGridViewTs"
        Me.DataGridViewTs.RowHeadersVisible = False
        Me.DataGridViewTs.Size = New System.Drawing.Size(383, 276)
        Me.DataGridViewTs.TabIndex = 5
        '
        'XVal
        '
        Me.XVal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.XVal.HeaderText = "X"
        Me.XVal.Name = "XVal"
        Me.XVal.Width = 39
        '
        'YVal
        '
        Me.YVal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.YVal.HeaderText = "Y"
        Me.YVal.Name = "YVal"
        Me.YVal.Width = 39
        '
        'TVal
        '
        Me.TVal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TVal.HeaderText = "Ts [seg]"
        Me.TVal.Name = "TVal"
        '
        'GroupBoxFT
        '
        Me.GroupBoxFT.Controls.Add(Me.ButtonRemFT)
        Me.GroupBoxFT.Controls.Add(Me.ButtonCargaFT)
        Me.GroupBoxFT.Controls.Add(Me.ListBoxFTs)
        Me.GroupBoxFT.Controls.Add(Me.ButtonDelFT)
        Me.GroupBoxFT.Controls.Add(Me.TextBoxTs)
        Me.GroupBoxFT.Controls.Add(Me.Label3)
        Me.GroupBoxFT.Enabled = False
        Me.GroupBoxFT.Location = New System.Drawing.Point(231, 3)
        Me.GroupBoxFT.Name = "GroupBoxFT"
        Me.GroupBoxFT.Size = New System.Drawing.Size(117, 213)
        Me.GroupBoxFT.TabIndex = 22
        Me.GroupBoxFT.TabStop = False
        Me.GroupBoxFT.Text = "Func. Transf."
        '
        'ButtonRemFT
        '
        Me.ButtonRemFT.Image = My.Resources.Resources.delReg
        Me.ButtonRemFT.Location = New System.Drawing.Point(6, 15)
        Me.ButtonRemFT.Name = "ButtonRemFT"
        Me.ButtonRemFT.Size = New System.Drawing.Size(24, 24)
        Me.ButtonRemFT.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ButtonRemFT, "Eliminar función de transferencia")
        Me.ButtonRemFT.UseVisualStyleBackColor = True
        '
        'ButtonCargaFT
        '
        Me.ButtonCargaFT.Image = CType(resources.GetObject("ButtonCargaFT.Image"), System.Drawing.Image)
        Me.ButtonCargaFT.Location = New System.Drawing.Point(6, 45)
        Me.ButtonCargaFT.Name = "ButtonCargaFT"
        Me.ButtonCargaFT.Size = New System.Drawing.Size(24, 24)
        Me.ButtonCargaFT.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.ButtonCargaFT, "Cargar funciones de transferencia")
        Me.ButtonCargaFT.UseVisualStyleBackColor = True
        '
        'ListBoxFTs
        '
        Me.ListBoxFTs.FormattingEnabled = True
        Me.ListBoxFTs.Location = New System.Drawing.Point(36, 15)
        Me.ListBoxFTs.Name = "ListBoxFTs"
        Me.ListBoxFTs.Size = New System.Drawing.Size(77, 160)
        Me.ListBoxFTs.TabIndex = 15
        '
        'ButtonDelFT
        '
        Me.ButtonDelFT.Image = CType(resources.GetObject("ButtonDelFT.Image"), System.Drawing.Image)
        Me.ButtonDelFT.Location = New System.Drawing.Point(6, 71)
        Me.ButtonDelFT.Name = "ButtonDelFT"
        Me.ButtonDelFT.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDelFT.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.ButtonDelFT, "Eliminar toda la lista")
        Me.ButtonDelFT.UseVisualStyleBackColor = True
        '
        'TextBoxTs
        '
        Me.TextBoxTs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTs.Location = New System.Drawing.Point(36, 182)
        Me.TextBoxTs.Name = "TextBoxTs"
        Me.TextBoxTs.Size = New System.Drawing.Size(77, 20)
        Me.TextBoxTs.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Ts"
        '
        'GroupBoxAcel
        '
        Me.GroupBoxAcel.Controls.Add(Me.ButtonDelAcel)
        Me.GroupBoxAcel.Controls.Add(Me.ButtonLoadAcelFile)
        Me.GroupBoxAcel.Controls.Add(Me.ButtonSupAcel)
        Me.GroupBoxAcel.Controls.Add(Me.ButtonAddAcel)
        Me.GroupBoxAcel.Controls.Add(Me.ListBoxAcel)
        Me.GroupBoxAcel.Controls.Add(Me.TextBoxAcel)
        Me.GroupBoxAcel.Location = New System.Drawing.Point(119, 3)
        Me.GroupBoxAcel.Name = "GroupBoxAcel"
        Me.GroupBoxAcel.Size = New System.Drawing.Size(106, 213)
        Me.GroupBoxAcel.TabIndex = 21
        Me.GroupBoxAcel.TabStop = False
        Me.GroupBoxAcel.Text = "Niveles Acel"
        '
        'ButtonDelAcel
        '
        Me.ButtonDelAcel.Image = My.Resources.Resources.delReg
        Me.ButtonDelAcel.Location = New System.Drawing.Point(6, 38)
        Me.ButtonDelAcel.Name = "ButtonDelAcel"
        Me.ButtonDelAcel.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDelAcel.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ButtonDelAcel, "Eliminar nivel de aceleración en roca")
        Me.ButtonDelAcel.UseVisualStyleBackColor = True
        '
        'ButtonLoadAcelFile
        '
        Me.ButtonLoadAcelFile.Image = CType(resources.GetObject("ButtonLoadAcelFile.Image"), System.Drawing.Image)
        Me.ButtonLoadAcelFile.Location = New System.Drawing.Point(6, 68)
        Me.ButtonLoadAcelFile.Name = "ButtonLoadAcelFile"
        Me.ButtonLoadAcelFile.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLoadAcelFile.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.ButtonLoadAcelFile, "Cargar niveles de aceleración desde archivo")
        Me.ButtonLoadAcelFile.UseVisualStyleBackColor = True
        '
        'ButtonSupAcel
        '
        Me.ButtonSupAcel.Image = CType(resources.GetObject("ButtonSupAcel.Image"), System.Drawing.Image)
        Me.ButtonSupAcel.Location = New System.Drawing.Point(6, 91)
        Me.ButtonSupAcel.Name = "ButtonSupAcel"
        Me.ButtonSupAcel.Size = New System.Drawing.Size(24, 24)
        Me.ButtonSupAcel.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.ButtonSupAcel, "Eliminar toda la lista")
        Me.ButtonSupAcel.UseVisualStyleBackColor = True
        '
        'ButtonAddAcel
        '
        Me.ButtonAddAcel.Image = My.Resources.Resources.AddMax
        Me.ButtonAddAcel.Location = New System.Drawing.Point(6, 15)
        Me.ButtonAddAcel.Name = "ButtonAddAcel"
        Me.ButtonAddAcel.Size = New System.Drawing.Size(24, 24)
        Me.ButtonAddAcel.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.ButtonAddAcel, "Adicionar nivel de aceleración en roca")
        Me.ButtonAddAcel.UseVisualStyleBackColor = True
        '
        'ListBoxAcel
        '
        Me.ListBoxAcel.FormattingEnabled = True
        Me.ListBoxAcel.Location = New System.Drawing.Point(36, 41)
        Me.ListBoxAcel.Name = "ListBoxAcel"
        Me.ListBoxAcel.Size = New System.Drawing.Size(64, 160)
        Me.ListBoxAcel.TabIndex = 19
        '
        'TextBoxAcel
        '
        Me.TextBoxAcel.Location = New System.Drawing.Point(36, 15)
        Me.TextBoxAcel.Name = "TextBoxAcel"
        Me.TextBoxAcel.Size = New System.Drawing.Size(64, 20)
        Me.TextBoxAcel.TabIndex = 9
        '
        'GroupBoxPer
        '
        Me.GroupBoxPer.Controls.Add(Me.ButtonDelPer)
        Me.GroupBoxPer.Controls.Add(Me.ButtonLoadPerFile)
        Me.GroupBoxPer.Controls.Add(Me.ButtonSupPer)
        Me.GroupBoxPer.Controls.Add(Me.ButtonAddPerEst)
        Me.GroupBoxPer.Controls.Add(Me.ListBoxTEst)
        Me.GroupBoxPer.Controls.Add(Me.TextBoxPerEst)
        Me.GroupBoxPer.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxPer.Name = "GroupBoxPer"
        Me.GroupBoxPer.Size = New System.Drawing.Size(110, 210)
        Me.GroupBoxPer.TabIndex = 20
        Me.GroupBoxPer.TabStop = False
        Me.GroupBoxPer.Text = "T Estruct."
        '
        'ButtonDelPer
        '
        Me.ButtonDelPer.Image = My.Resources.Resources.delReg
        Me.ButtonDelPer.Location = New System.Drawing.Point(7, 38)
        Me.ButtonDelPer.Name = "ButtonDelPer"
        Me.ButtonDelPer.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDelPer.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.ButtonDelPer, "Eliminar periodo estructural")
        Me.ButtonDelPer.UseVisualStyleBackColor = True
        '
        'ButtonLoadPerFile
        '
        Me.ButtonLoadPerFile.Image = CType(resources.GetObject("ButtonLoadPerFile.Image"), System.Drawing.Image)
        Me.ButtonLoadPerFile.Location = New System.Drawing.Point(7, 67)
        Me.ButtonLoadPerFile.Name = "ButtonLoadPerFile"
        Me.ButtonLoadPerFile.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLoadPerFile.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.ButtonLoadPerFile, "Cargar lista de periodos estructurales desde archivo")
        Me.ButtonLoadPerFile.UseVisualStyleBackColor = True
        '
        'ButtonSupPer
        '
        Me.ButtonSupPer.Image = My.Resources.Resources.cerrarwin
        Me.ButtonSupPer.Location = New System.Drawing.Point(7, 90)
        Me.ButtonSupPer.Name = "ButtonSupPer"
        Me.ButtonSupPer.Size = New System.Drawing.Size(24, 24)
        Me.ButtonSupPer.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.ButtonSupPer, "Eliminar toda la lista")
        Me.ButtonSupPer.UseVisualStyleBackColor = True
        '
        'ButtonAddPerEst
        '
        Me.ButtonAddPerEst.Image = My.Resources.Resources.AddMax
        Me.ButtonAddPerEst.Location = New System.Drawing.Point(7, 15)
        Me.ButtonAddPerEst.Name = "ButtonAddPerEst"
        Me.ButtonAddPerEst.Size = New System.Drawing.Size(24, 24)
        Me.ButtonAddPerEst.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.ButtonAddPerEst, "Adicionar periodo estructural")
        Me.ButtonAddPerEst.UseVisualStyleBackColor = True
        '
        'ListBoxTEst
        '
        Me.ListBoxTEst.FormattingEnabled = True
        Me.ListBoxTEst.Location = New System.Drawing.Point(35, 41)
        Me.ListBoxTEst.Name = "ListBoxTEst"
        Me.ListBoxTEst.Size = New System.Drawing.Size(66, 160)
        Me.ListBoxTEst.TabIndex = 19
        '
        'TextBoxPerEst
        '
        Me.TextBoxPerEst.Location = New System.Drawing.Point(35, 15)
        Me.TextBoxPerEst.Name = "TextBoxPerEst"
        Me.TextBoxPerEst.Size = New System.Drawing.Size(66, 20)
        Me.TextBoxPerEst.TabIndex = 9
        '
        'GrFT
        '
        Me.GrFT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrFT.Location = New System.Drawing.Point(0, 0)
        Me.GrFT.Name = "GrFT"
        Me.GrFT.ScrollGrace = 0
        Me.GrFT.ScrollMaxX = 0
        Me.GrFT.ScrollMaxY = 0
        Me.GrFT.ScrollMaxY2 = 0
        Me.GrFT.ScrollMinX = 0
        Me.GrFT.ScrollMinY = 0
        Me.GrFT.ScrollMinY2 = 0
        Me.GrFT.Size = New System.Drawing.Size(355, 216)
        Me.GrFT.TabIndex = 12
        Me.GrFT.Visible = False
        '
        'ButtonGeneraFT
        '
        Me.ButtonGeneraFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGeneraFT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonGeneraFT.Location = New System.Drawing.Point(463, 5)
        Me.ButtonGeneraFT.Name = "ButtonGeneraFT"
        Me.ButtonGeneraFT.Size = New System.Drawing.Size(131, 22)
        Me.ButtonGeneraFT.TabIndex = 6
        Me.ButtonGeneraFT.Text = "Genera FT Binario"
        Me.ButtonGeneraFT.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(600, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(110, 22)
        Me.ButtonClose.TabIndex = 7
        Me.ButtonClose.Text = "Cerrar"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(159, 7)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(193, 18)
        Me.ProgressBar.TabIndex = 8
        Me.ProgressBar.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(0, 9)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 13)
        Me.StatusLabel.TabIndex = 9
        Me.StatusLabel.Text = "Label1"
        Me.StatusLabel.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(713, 561)
        Me.SplitContainer1.SplitterDistance = 321
        Me.SplitContainer1.TabIndex = 25
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 45)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.PictureBoxIsoPeriodos)
        Me.SplitContainer4.Panel1.Controls.Add(Me.DataGridViewTs)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.PropertyGridMalla)
        Me.SplitContainer4.Size = New System.Drawing.Size(713, 276)
        Me.SplitContainer4.SplitterDistance = 383
        Me.SplitContainer4.TabIndex = 27
        '
        'PictureBoxIsoPeriodos
        '
        Me.PictureBoxIsoPeriodos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxIsoPeriodos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxIsoPeriodos.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxIsoPeriodos.Name = "PictureBoxIsoPeriodos"
        Me.PictureBoxIsoPeriodos.Size = New System.Drawing.Size(383, 276)
        Me.PictureBoxIsoPeriodos.TabIndex = 3
        Me.PictureBoxIsoPeriodos.TabStop = False
        '
        'PropertyGridMalla
        '
        Me.PropertyGridMalla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGridMalla.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGridMalla.Name = "PropertyGridMalla"
        Me.PropertyGridMalla.PropertySort = System.Windows.Forms.PropertySort.Alphabetical
        Me.PropertyGridMalla.Size = New System.Drawing.Size(326, 276)
        Me.PropertyGridMalla.TabIndex = 0
        Me.PropertyGridMalla.ToolbarVisible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonCrearMalla, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.ToolStripButtonCargarMalla, Me.ToolStripTextBoxIsoperiodos, Me.ToolStripButtonSwitch})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 20)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(713, 25)
        Me.ToolStrip3.TabIndex = 26
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButtonCrearMalla
        '
        Me.ToolStripButtonCrearMalla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonCrearMalla.Image = My.Resources.Resources._001
        Me.ToolStripButtonCrearMalla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCrearMalla.Name = "ToolStripButtonCrearMalla"
        Me.ToolStripButtonCrearMalla.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonCrearMalla.Text = "Crear malla desde una lista de puntos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(34, 22)
        Me.ToolStripLabel3.Text = "Ruta:"
        '
        'ToolStripButtonCargarMalla
        '
        Me.ToolStripButtonCargarMalla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonCargarMalla.Image = My.Resources.Resources.Cap16
        Me.ToolStripButtonCargarMalla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCargarMalla.Name = "ToolStripButtonCargarMalla"
        Me.ToolStripButtonCargarMalla.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonCargarMalla.Text = "ToolStripButton2"
        Me.ToolStripButtonCargarMalla.ToolTipText = "Cargar malla de efectos de sitio"
        '
        'ToolStripTextBoxIsoperiodos
        '
        Me.ToolStripTextBoxIsoperiodos.Name = "ToolStripTextBoxIsoperiodos"
        Me.ToolStripTextBoxIsoperiodos.Size = New System.Drawing.Size(290, 25)
        'Mono lays a ToolStripTextBox out at its text box's preferred width, which is 0 there
        Me.ToolStripTextBoxIsoperiodos.TextBox.MinimumSize = New System.Drawing.Size(290, 0)
        '
        'ToolStripButtonSwitch
        '
        Me.ToolStripButtonSwitch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSwitch.Name = "ToolStripButtonSwitch"
        Me.ToolStripButtonSwitch.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripButtonSwitch.Text = "Tabla"
        Me.ToolStripButtonSwitch.ToolTipText = "Alternar entre la imagen y la tabla de valores de la malla"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.SlateGray
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(713, 20)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(122, 17)
        Me.ToolStripLabel1.Text = "Malla de efectos de sitio"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 20)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBoxFT)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBoxAcel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBoxPer)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GrFT)
        Me.SplitContainer2.Size = New System.Drawing.Size(713, 216)
        Me.SplitContainer2.SplitterDistance = 354
        Me.SplitContainer2.TabIndex = 26
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.SlateGray
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(713, 20)
        Me.ToolStrip2.TabIndex = 25
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(184, 17)
        Me.ToolStripLabel2.Text = "Funciones de transferencia espectral"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.StatusLabel)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ButtonClose)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ProgressBar)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ButtonGeneraFT)
        Me.SplitContainer3.Size = New System.Drawing.Size(713, 599)
        Me.SplitContainer3.SplitterDistance = 561
        Me.SplitContainer3.TabIndex = 26
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(713, 599)
        Me.Controls.Add(Me.SplitContainer3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.Text = "Efectos de Sitio"
        CType(Me.DataGridViewTs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFT.ResumeLayout(False)
        Me.GroupBoxFT.PerformLayout()
        Me.GroupBoxAcel.ResumeLayout(False)
        Me.GroupBoxAcel.PerformLayout()
        Me.GroupBoxPer.ResumeLayout(False)
        Me.GroupBoxPer.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.PictureBoxIsoPeriodos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxIsoPeriodos As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxPerEst As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCargaFT As System.Windows.Forms.Button
    Friend WithEvents GrFT As ZedGraph.ZedGraphControl
    Friend WithEvents ButtonGeneraFT As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ListBoxFTs As System.Windows.Forms.ListBox
    Friend WithEvents ButtonDelFT As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTs As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxTs As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAcel As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonAddAcel As System.Windows.Forms.Button
    Friend WithEvents ListBoxAcel As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxAcel As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxPer As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonAddPerEst As System.Windows.Forms.Button
    Friend WithEvents ListBoxTEst As System.Windows.Forms.ListBox
    Friend WithEvents GroupBoxFT As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSupPer As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonSupAcel As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonLoadAcelFile As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadPerFile As System.Windows.Forms.Button
    Friend WithEvents XVal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YVal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TVal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents PropertyGridMalla As System.Windows.Forms.PropertyGrid
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonCrearMalla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCargarMalla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextBoxIsoperiodos As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonDelAcel As System.Windows.Forms.Button
    Friend WithEvents ButtonDelPer As System.Windows.Forms.Button
    Friend WithEvents ButtonRemFT As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButtonSwitch As System.Windows.Forms.ToolStripButton
End Class
