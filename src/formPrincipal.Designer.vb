<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPrincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPrincipal))
        Me.ExplorerBar1 = New DevComponents.DotNetBar.ExplorerBar()
        Me.ExplorerBarGroupItem3 = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.btnLeerLlave = New DevComponents.DotNetBar.ButtonItem()
        Me.btnGenerarDigital = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSalir = New DevComponents.DotNetBar.ButtonItem()
        Me.ExplorerBarGroupItem4 = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.panelCC = New System.Windows.Forms.Panel()
        Me.ReflectionLabel1 = New DevComponents.DotNetBar.Controls.ReflectionLabel()
        Me.grpLicenciasCC = New System.Windows.Forms.GroupBox()
        Me.iComedor = New DevComponents.Editors.IntegerInput()
        Me.iAccesos = New DevComponents.Editors.IntegerInput()
        Me.iAsistencia = New DevComponents.Editors.IntegerInput()
        Me.iComunicacion = New DevComponents.Editors.IntegerInput()
        Me.iSistema = New DevComponents.Editors.IntegerInput()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.grpModulosCC = New System.Windows.Forms.GroupBox()
        Me.chkComedor = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkComunicacion = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSistema = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAccesos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAsistencia = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.panelCronosXXI = New System.Windows.Forms.Panel()
        Me.ReflectionLabel2 = New DevComponents.DotNetBar.Controls.ReflectionLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkVencimiento = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.diVencimiento = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.chkChekinXXI = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkF22net = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAsisXXI = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lvResultados = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.panelLeerRenovacion = New System.Windows.Forms.Panel()
        Me.btnLeer = New DevComponents.DotNetBar.ButtonX()
        Me.btnBuscar = New DevComponents.DotNetBar.ButtonX()
        Me.txtArchivo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblActividad = New DevComponents.DotNetBar.LabelX()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.ExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCC.SuspendLayout()
        Me.grpLicenciasCC.SuspendLayout()
        CType(Me.iComedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iAccesos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iAsistencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iComunicacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSistema, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModulosCC.SuspendLayout()
        Me.panelCronosXXI.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.diVencimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelLeerRenovacion.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExplorerBar1
        '
        Me.ExplorerBar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ExplorerBar1.BackColor = System.Drawing.SystemColors.Control
        '
        '
        '
        Me.ExplorerBar1.BackStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ExplorerBarBackground2
        Me.ExplorerBar1.BackStyle.BackColorGradientAngle = 90
        Me.ExplorerBar1.BackStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ExplorerBarBackground
        Me.ExplorerBar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExplorerBar1.GroupImages = Nothing
        Me.ExplorerBar1.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ExplorerBarGroupItem3, Me.ExplorerBarGroupItem4})
        Me.ExplorerBar1.Images = Nothing
        Me.ExplorerBar1.Location = New System.Drawing.Point(11, 163)
        Me.ExplorerBar1.Name = "ExplorerBar1"
        Me.ExplorerBar1.Size = New System.Drawing.Size(198, 317)
        Me.ExplorerBar1.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.SystemColors
        Me.ExplorerBar1.TabIndex = 0
        Me.ExplorerBar1.ThemeAware = True
        '
        'ExplorerBarGroupItem3
        '
        '
        '
        '
        Me.ExplorerBarGroupItem3.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ExplorerBarGroupItem3.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExplorerBarGroupItem3.BackStyle.BorderBottomWidth = 1
        Me.ExplorerBarGroupItem3.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ExplorerBarGroupItem3.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExplorerBarGroupItem3.BackStyle.BorderLeftWidth = 1
        Me.ExplorerBarGroupItem3.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExplorerBarGroupItem3.BackStyle.BorderRightWidth = 1
        Me.ExplorerBarGroupItem3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExplorerBarGroupItem3.Expanded = True
        Me.ExplorerBarGroupItem3.Name = "ExplorerBarGroupItem3"
        Me.ExplorerBarGroupItem3.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.SystemColors
        Me.ExplorerBarGroupItem3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnLeerLlave, Me.btnGenerarDigital, Me.btnSalir})
        Me.ExplorerBarGroupItem3.Text = "Funciones"
        '
        '
        '
        Me.ExplorerBarGroupItem3.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ExplorerBarGroupItem3.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ExplorerBarGroupItem3.TitleHotStyle.CornerDiameter = 3
        Me.ExplorerBarGroupItem3.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem3.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem3.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ExplorerBarGroupItem3.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ExplorerBarGroupItem3.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ExplorerBarGroupItem3.TitleStyle.CornerDiameter = 3
        Me.ExplorerBarGroupItem3.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem3.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem3.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'btnLeerLlave
        '
        Me.btnLeerLlave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnLeerLlave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLeerLlave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnLeerLlave.HotFontUnderline = True
        Me.btnLeerLlave.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLeerLlave.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnLeerLlave.Name = "btnLeerLlave"
        Me.btnLeerLlave.Text = "Leer y validar llave FISICA"
        '
        'btnGenerarDigital
        '
        Me.btnGenerarDigital.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnGenerarDigital.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGenerarDigital.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnGenerarDigital.HotFontUnderline = True
        Me.btnGenerarDigital.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGenerarDigital.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnGenerarDigital.Name = "btnGenerarDigital"
        Me.btnGenerarDigital.Text = "Generar Key Digital"
        '
        'btnSalir
        '
        Me.btnSalir.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnSalir.HotFontUnderline = True
        Me.btnSalir.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSalir.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Text = "Salir"
        '
        'ExplorerBarGroupItem4
        '
        '
        '
        '
        Me.ExplorerBarGroupItem4.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ExplorerBarGroupItem4.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExplorerBarGroupItem4.BackStyle.BorderBottomWidth = 1
        Me.ExplorerBarGroupItem4.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ExplorerBarGroupItem4.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExplorerBarGroupItem4.BackStyle.BorderLeftWidth = 1
        Me.ExplorerBarGroupItem4.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExplorerBarGroupItem4.BackStyle.BorderRightWidth = 1
        Me.ExplorerBarGroupItem4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExplorerBarGroupItem4.Expanded = True
        Me.ExplorerBarGroupItem4.Name = "ExplorerBarGroupItem4"
        Me.ExplorerBarGroupItem4.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.SystemColors
        Me.ExplorerBarGroupItem4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem4})
        Me.ExplorerBarGroupItem4.Text = "Acerca de ..."
        '
        '
        '
        Me.ExplorerBarGroupItem4.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ExplorerBarGroupItem4.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ExplorerBarGroupItem4.TitleHotStyle.CornerDiameter = 3
        Me.ExplorerBarGroupItem4.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem4.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem4.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ExplorerBarGroupItem4.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ExplorerBarGroupItem4.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ExplorerBarGroupItem4.TitleStyle.CornerDiameter = 3
        Me.ExplorerBarGroupItem4.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem4.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ExplorerBarGroupItem4.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'ButtonItem4
        '
        Me.ButtonItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonItem4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ButtonItem4.HotFontUnderline = True
        Me.ButtonItem4.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonItem4.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "Informacion"
        '
        'panelCC
        '
        Me.panelCC.Controls.Add(Me.ReflectionLabel1)
        Me.panelCC.Controls.Add(Me.grpLicenciasCC)
        Me.panelCC.Controls.Add(Me.grpModulosCC)
        Me.panelCC.Location = New System.Drawing.Point(216, 163)
        Me.panelCC.Name = "panelCC"
        Me.panelCC.Size = New System.Drawing.Size(383, 225)
        Me.panelCC.TabIndex = 1
        '
        'ReflectionLabel1
        '
        Me.ReflectionLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReflectionLabel1.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.ReflectionLabel1.Location = New System.Drawing.Point(53, 9)
        Me.ReflectionLabel1.Name = "ReflectionLabel1"
        Me.ReflectionLabel1.Size = New System.Drawing.Size(133, 24)
        Me.ReflectionLabel1.TabIndex = 4
        Me.ReflectionLabel1.Text = "Cronos Control"
        '
        'grpLicenciasCC
        '
        Me.grpLicenciasCC.Controls.Add(Me.iComedor)
        Me.grpLicenciasCC.Controls.Add(Me.iAccesos)
        Me.grpLicenciasCC.Controls.Add(Me.iAsistencia)
        Me.grpLicenciasCC.Controls.Add(Me.iComunicacion)
        Me.grpLicenciasCC.Controls.Add(Me.iSistema)
        Me.grpLicenciasCC.Controls.Add(Me.LabelX5)
        Me.grpLicenciasCC.Controls.Add(Me.LabelX4)
        Me.grpLicenciasCC.Controls.Add(Me.LabelX3)
        Me.grpLicenciasCC.Controls.Add(Me.LabelX2)
        Me.grpLicenciasCC.Controls.Add(Me.LabelX1)
        Me.grpLicenciasCC.Location = New System.Drawing.Point(164, 49)
        Me.grpLicenciasCC.Name = "grpLicenciasCC"
        Me.grpLicenciasCC.Size = New System.Drawing.Size(198, 167)
        Me.grpLicenciasCC.TabIndex = 2
        Me.grpLicenciasCC.TabStop = False
        Me.grpLicenciasCC.Text = "Modulos"
        '
        'iComedor
        '
        Me.iComedor.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iComedor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iComedor.Location = New System.Drawing.Point(117, 124)
        Me.iComedor.MaxValue = 100
        Me.iComedor.MinValue = 0
        Me.iComedor.Name = "iComedor"
        Me.iComedor.ShowUpDown = True
        Me.iComedor.Size = New System.Drawing.Size(61, 20)
        Me.iComedor.TabIndex = 14
        '
        'iAccesos
        '
        Me.iAccesos.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iAccesos.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iAccesos.Location = New System.Drawing.Point(117, 99)
        Me.iAccesos.MaxValue = 100
        Me.iAccesos.MinValue = 0
        Me.iAccesos.Name = "iAccesos"
        Me.iAccesos.ShowUpDown = True
        Me.iAccesos.Size = New System.Drawing.Size(61, 20)
        Me.iAccesos.TabIndex = 13
        '
        'iAsistencia
        '
        Me.iAsistencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iAsistencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iAsistencia.Location = New System.Drawing.Point(117, 75)
        Me.iAsistencia.MaxValue = 100
        Me.iAsistencia.MinValue = 0
        Me.iAsistencia.Name = "iAsistencia"
        Me.iAsistencia.ShowUpDown = True
        Me.iAsistencia.Size = New System.Drawing.Size(61, 20)
        Me.iAsistencia.TabIndex = 12
        '
        'iComunicacion
        '
        Me.iComunicacion.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iComunicacion.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iComunicacion.Enabled = False
        Me.iComunicacion.Location = New System.Drawing.Point(117, 51)
        Me.iComunicacion.MinValue = 1
        Me.iComunicacion.Name = "iComunicacion"
        Me.iComunicacion.ShowUpDown = True
        Me.iComunicacion.Size = New System.Drawing.Size(61, 20)
        Me.iComunicacion.TabIndex = 11
        Me.iComunicacion.Value = 1
        '
        'iSistema
        '
        Me.iSistema.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iSistema.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iSistema.Enabled = False
        Me.iSistema.Location = New System.Drawing.Point(117, 27)
        Me.iSistema.MaxValue = 300
        Me.iSistema.MinValue = 1
        Me.iSistema.Name = "iSistema"
        Me.iSistema.ShowUpDown = True
        Me.iSistema.Size = New System.Drawing.Size(61, 20)
        Me.iSistema.TabIndex = 10
        Me.iSistema.Value = 1
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(24, 129)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(48, 15)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "Comedor"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(24, 104)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(44, 15)
        Me.LabelX4.TabIndex = 6
        Me.LabelX4.Text = "Accesos"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(24, 80)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(53, 15)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "Asistencia"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(24, 56)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(72, 15)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Comunicacion"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(24, 32)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(42, 15)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Sistema"
        '
        'grpModulosCC
        '
        Me.grpModulosCC.Controls.Add(Me.chkComedor)
        Me.grpModulosCC.Controls.Add(Me.chkComunicacion)
        Me.grpModulosCC.Controls.Add(Me.chkSistema)
        Me.grpModulosCC.Controls.Add(Me.chkAccesos)
        Me.grpModulosCC.Controls.Add(Me.chkAsistencia)
        Me.grpModulosCC.Location = New System.Drawing.Point(23, 49)
        Me.grpModulosCC.Name = "grpModulosCC"
        Me.grpModulosCC.Size = New System.Drawing.Size(135, 167)
        Me.grpModulosCC.TabIndex = 1
        Me.grpModulosCC.TabStop = False
        Me.grpModulosCC.Text = "Modulos"
        '
        'chkComedor
        '
        Me.chkComedor.AutoSize = True
        Me.chkComedor.Location = New System.Drawing.Point(30, 129)
        Me.chkComedor.Name = "chkComedor"
        Me.chkComedor.Size = New System.Drawing.Size(68, 15)
        Me.chkComedor.TabIndex = 4
        Me.chkComedor.Text = "Comedor"
        '
        'chkComunicacion
        '
        Me.chkComunicacion.AutoSize = True
        Me.chkComunicacion.Checked = True
        Me.chkComunicacion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkComunicacion.CheckValue = "Y"
        Me.chkComunicacion.Enabled = False
        Me.chkComunicacion.Location = New System.Drawing.Point(30, 56)
        Me.chkComunicacion.Name = "chkComunicacion"
        Me.chkComunicacion.Size = New System.Drawing.Size(92, 15)
        Me.chkComunicacion.TabIndex = 3
        Me.chkComunicacion.Text = "Comunicacion"
        '
        'chkSistema
        '
        Me.chkSistema.AutoSize = True
        Me.chkSistema.Checked = True
        Me.chkSistema.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSistema.CheckValue = "Y"
        Me.chkSistema.Enabled = False
        Me.chkSistema.Location = New System.Drawing.Point(30, 32)
        Me.chkSistema.Name = "chkSistema"
        Me.chkSistema.Size = New System.Drawing.Size(62, 15)
        Me.chkSistema.TabIndex = 2
        Me.chkSistema.Text = "Sistema"
        '
        'chkAccesos
        '
        Me.chkAccesos.AutoSize = True
        Me.chkAccesos.Location = New System.Drawing.Point(30, 104)
        Me.chkAccesos.Name = "chkAccesos"
        Me.chkAccesos.Size = New System.Drawing.Size(64, 15)
        Me.chkAccesos.TabIndex = 1
        Me.chkAccesos.Text = "Accesos"
        '
        'chkAsistencia
        '
        Me.chkAsistencia.AutoSize = True
        Me.chkAsistencia.Location = New System.Drawing.Point(30, 80)
        Me.chkAsistencia.Name = "chkAsistencia"
        Me.chkAsistencia.Size = New System.Drawing.Size(73, 15)
        Me.chkAsistencia.TabIndex = 0
        Me.chkAsistencia.Text = "Asistencia"
        '
        'panelCronosXXI
        '
        Me.panelCronosXXI.Controls.Add(Me.ReflectionLabel2)
        Me.panelCronosXXI.Controls.Add(Me.GroupBox2)
        Me.panelCronosXXI.Location = New System.Drawing.Point(216, 166)
        Me.panelCronosXXI.Name = "panelCronosXXI"
        Me.panelCronosXXI.Size = New System.Drawing.Size(383, 222)
        Me.panelCronosXXI.TabIndex = 2
        '
        'ReflectionLabel2
        '
        Me.ReflectionLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReflectionLabel2.ForeColor = System.Drawing.Color.Navy
        Me.ReflectionLabel2.Location = New System.Drawing.Point(44, 6)
        Me.ReflectionLabel2.Name = "ReflectionLabel2"
        Me.ReflectionLabel2.Size = New System.Drawing.Size(133, 24)
        Me.ReflectionLabel2.TabIndex = 4
        Me.ReflectionLabel2.Text = "Cronos XXI"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkVencimiento)
        Me.GroupBox2.Controls.Add(Me.diVencimiento)
        Me.GroupBox2.Controls.Add(Me.chkChekinXXI)
        Me.GroupBox2.Controls.Add(Me.chkF22net)
        Me.GroupBox2.Controls.Add(Me.chkAsisXXI)
        Me.GroupBox2.Location = New System.Drawing.Point(23, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(333, 167)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Modulos"
        '
        'chkVencimiento
        '
        Me.chkVencimiento.AutoSize = True
        Me.chkVencimiento.Enabled = False
        Me.chkVencimiento.Location = New System.Drawing.Point(162, 29)
        Me.chkVencimiento.Name = "chkVencimiento"
        Me.chkVencimiento.Size = New System.Drawing.Size(128, 15)
        Me.chkVencimiento.TabIndex = 7
        Me.chkVencimiento.Text = "Vencimiento Asis XXI"
        '
        'diVencimiento
        '
        '
        '
        '
        Me.diVencimiento.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diVencimiento.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.diVencimiento.ButtonDropDown.Visible = True
        Me.diVencimiento.Enabled = False
        Me.diVencimiento.Location = New System.Drawing.Point(200, 51)
        '
        '
        '
        Me.diVencimiento.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.diVencimiento.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.diVencimiento.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.diVencimiento.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.diVencimiento.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.diVencimiento.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.diVencimiento.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.diVencimiento.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.diVencimiento.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.diVencimiento.MonthCalendar.DisplayMonth = New Date(2013, 6, 1, 0, 0, 0, 0)
        Me.diVencimiento.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.diVencimiento.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.diVencimiento.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.diVencimiento.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.diVencimiento.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.diVencimiento.MonthCalendar.TodayButtonVisible = True
        Me.diVencimiento.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.diVencimiento.Name = "diVencimiento"
        Me.diVencimiento.Size = New System.Drawing.Size(90, 20)
        Me.diVencimiento.TabIndex = 6
        '
        'chkChekinXXI
        '
        Me.chkChekinXXI.AutoSize = True
        Me.chkChekinXXI.Location = New System.Drawing.Point(21, 81)
        Me.chkChekinXXI.Name = "chkChekinXXI"
        Me.chkChekinXXI.Size = New System.Drawing.Size(77, 15)
        Me.chkChekinXXI.TabIndex = 4
        Me.chkChekinXXI.Text = "Chekin XXI"
        '
        'chkF22net
        '
        Me.chkF22net.AutoSize = True
        Me.chkF22net.Location = New System.Drawing.Point(21, 56)
        Me.chkF22net.Name = "chkF22net"
        Me.chkF22net.Size = New System.Drawing.Size(57, 15)
        Me.chkF22net.TabIndex = 1
        Me.chkF22net.Text = "F22net"
        '
        'chkAsisXXI
        '
        Me.chkAsisXXI.AutoSize = True
        Me.chkAsisXXI.Location = New System.Drawing.Point(21, 32)
        Me.chkAsisXXI.Name = "chkAsisXXI"
        Me.chkAsisXXI.Size = New System.Drawing.Size(97, 15)
        Me.chkAsisXXI.TabIndex = 0
        Me.chkAsisXXI.Text = "Asis XXI  . . . . . "
        '
        'lvResultados
        '
        Me.lvResultados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvResultados.Location = New System.Drawing.Point(605, 163)
        Me.lvResultados.Name = "lvResultados"
        Me.lvResultados.Size = New System.Drawing.Size(279, 317)
        Me.lvResultados.TabIndex = 5
        Me.lvResultados.UseCompatibleStateImageBehavior = False
        Me.lvResultados.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Resultado de la operacion"
        Me.ColumnHeader1.Width = 271
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(216, 394)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(383, 86)
        Me.Panel1.TabIndex = 6
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(383, 86)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.WindowsApplication1.My.Resources.Resources.grabar4
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(103, 83)
        Me.ToolStripButton1.Text = "Grabar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 86)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.WindowsApplication1.My.Resources.Resources.salir1
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(90, 83)
        Me.ToolStripButton2.Text = "Salir"
        '
        'panelLeerRenovacion
        '
        Me.panelLeerRenovacion.BackColor = System.Drawing.SystemColors.Control
        Me.panelLeerRenovacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelLeerRenovacion.Controls.Add(Me.btnLeer)
        Me.panelLeerRenovacion.Controls.Add(Me.btnBuscar)
        Me.panelLeerRenovacion.Controls.Add(Me.txtArchivo)
        Me.panelLeerRenovacion.Controls.Add(Me.ToolStrip2)
        Me.panelLeerRenovacion.Location = New System.Drawing.Point(215, 163)
        Me.panelLeerRenovacion.Name = "panelLeerRenovacion"
        Me.panelLeerRenovacion.Size = New System.Drawing.Size(384, 317)
        Me.panelLeerRenovacion.TabIndex = 10
        '
        'btnLeer
        '
        Me.btnLeer.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLeer.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.btnLeer.Location = New System.Drawing.Point(247, 105)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(121, 38)
        Me.btnLeer.TabIndex = 6
        Me.btnLeer.Text = "Verificar Cronos XXI"
        '
        'btnBuscar
        '
        Me.btnBuscar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuscar.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.btnBuscar.Location = New System.Drawing.Point(342, 53)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(26, 19)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.Text = ". . ."
        '
        'txtArchivo
        '
        Me.txtArchivo.AcceptsReturn = True
        '
        '
        '
        Me.txtArchivo.Border.Class = "TextBoxBorder"
        Me.txtArchivo.Location = New System.Drawing.Point(12, 53)
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Size = New System.Drawing.Size(330, 20)
        Me.txtArchivo.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(382, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripLabel2.Text = "Directorio de  Cronos XXI llave digital"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.lblActividad)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(12, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(872, 155)
        Me.Panel2.TabIndex = 12
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.WindowsApplication1.My.Resources.Resources.llaveDigital3
        Me.PictureBox2.Location = New System.Drawing.Point(440, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(426, 141)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'lblActividad
        '
        Me.lblActividad.AutoSize = True
        Me.lblActividad.Location = New System.Drawing.Point(636, 127)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(144, 15)
        Me.lblActividad.TabIndex = 1
        Me.lblActividad.Text = "Tiempo de actividad restante"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.WindowsApplication1.My.Resources.Resources.pen
        Me.PictureBox1.Location = New System.Drawing.Point(3, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(431, 144)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'formPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 487)
        Me.Controls.Add(Me.panelLeerRenovacion)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lvResultados)
        Me.Controls.Add(Me.ExplorerBar1)
        Me.Controls.Add(Me.panelCC)
        Me.Controls.Add(Me.panelCronosXXI)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Migrador llave fisica a llave digital"
        CType(Me.ExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCC.ResumeLayout(False)
        Me.grpLicenciasCC.ResumeLayout(False)
        Me.grpLicenciasCC.PerformLayout()
        CType(Me.iComedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iAccesos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iAsistencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iComunicacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iSistema, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModulosCC.ResumeLayout(False)
        Me.grpModulosCC.PerformLayout()
        Me.panelCronosXXI.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.diVencimiento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelLeerRenovacion.ResumeLayout(False)
        Me.panelLeerRenovacion.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExplorerBar1 As DevComponents.DotNetBar.ExplorerBar
    Friend WithEvents panelCC As System.Windows.Forms.Panel
    Friend WithEvents grpModulosCC As System.Windows.Forms.GroupBox
    Friend WithEvents chkAsistencia As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAccesos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grpLicenciasCC As System.Windows.Forms.GroupBox
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkComunicacion As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkSistema As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkComedor As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents iComedor As DevComponents.Editors.IntegerInput
    Friend WithEvents iAccesos As DevComponents.Editors.IntegerInput
    Friend WithEvents iAsistencia As DevComponents.Editors.IntegerInput
    Friend WithEvents iComunicacion As DevComponents.Editors.IntegerInput
    Friend WithEvents iSistema As DevComponents.Editors.IntegerInput
    Friend WithEvents ReflectionLabel1 As DevComponents.DotNetBar.Controls.ReflectionLabel
    Friend WithEvents chkChekinXXI As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents panelCronosXXI As System.Windows.Forms.Panel
    Friend WithEvents ReflectionLabel2 As DevComponents.DotNetBar.Controls.ReflectionLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkF22net As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAsisXXI As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents diVencimiento As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents chkVencimiento As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents lvResultados As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExplorerBarGroupItem3 As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents btnLeerLlave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnGenerarDigital As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents panelLeerRenovacion As System.Windows.Forms.Panel
    Friend WithEvents btnLeer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnBuscar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtArchivo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ExplorerBarGroupItem4 As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lblActividad As DevComponents.DotNetBar.LabelX
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSalir As DevComponents.DotNetBar.ButtonItem

End Class
