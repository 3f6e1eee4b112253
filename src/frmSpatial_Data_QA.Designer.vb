<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpatial_Data_QA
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
        Me.components = New System.ComponentModel.Container()
        Me.lblDrawingName = New System.Windows.Forms.Label()
        Me.lblDrawingVersion = New System.Windows.Forms.Label()
        Me.txtDrawingName = New System.Windows.Forms.TextBox()
        Me.txtDrawingVersion = New System.Windows.Forms.TextBox()
        Me.lblLayerCountMaster = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdExportToExcel = New System.Windows.Forms.Button()
        Me.err_MSP_Layers = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblLYR_TBL_Missing = New System.Windows.Forms.Label()
        Me.lblLYR_DWG_Missing = New System.Windows.Forms.Label()
        Me.lblLYR_DWG_BAD_Color = New System.Windows.Forms.Label()
        Me.lblLYR_DWG_BAD_LineTyp = New System.Windows.Forms.Label()
        Me.lblLYR_DWG_BAD_LineWt = New System.Windows.Forms.Label()
        Me.grpLayerProperties = New System.Windows.Forms.GroupBox()
        Me.txtLYR_DRG_Missing = New System.Windows.Forms.TextBox()
        Me.txtLYR_DRG_BAD_LineWt = New System.Windows.Forms.TextBox()
        Me.txtLYR_DRG_BAD_LineTyp = New System.Windows.Forms.TextBox()
        Me.txtLYR_DRG_BAD_Color = New System.Windows.Forms.TextBox()
        Me.txtNewLayer = New System.Windows.Forms.TextBox()
        Me.txtLayerCompliant = New System.Windows.Forms.TextBox()
        Me.txtDWGLayerCount = New System.Windows.Forms.TextBox()
        Me.txtMasterLayerCount = New System.Windows.Forms.TextBox()
        Me.lblDWGLayerCount = New System.Windows.Forms.Label()
        Me.lblNewLayer = New System.Windows.Forms.Label()
        Me.lblLayerCompliant = New System.Windows.Forms.Label()
        Me.grpLayerTable = New System.Windows.Forms.GroupBox()
        Me.lblLYR_TBL_BAD_LineWt = New System.Windows.Forms.Label()
        Me.lblLYR_TBL_BAD_Color = New System.Windows.Forms.Label()
        Me.lblLYR_TBL_BAD_LineTyp = New System.Windows.Forms.Label()
        Me.tabMSP_Blocks = New System.Windows.Forms.TabPage()
        Me.dgvMSPBlock = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawingBlocks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabMSP_Layers = New System.Windows.Forms.TabPage()
        Me.dgvLayers = New System.Windows.Forms.DataGridView()
        Me.Layer_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayerRemarks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayersOverride = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tabMSP_DATA = New System.Windows.Forms.TabControl()
        Me.lblBlocksTotal = New System.Windows.Forms.Label()
        Me.lblBlockCountInDrg = New System.Windows.Forms.Label()
        Me.lblMissingBlocks = New System.Windows.Forms.Label()
        Me.lblBlocksNewBlocks = New System.Windows.Forms.Label()
        Me.lblDesignType = New System.Windows.Forms.Label()
        Me.cboDesignType = New System.Windows.Forms.ComboBox()
        Me.lblLineDetect = New System.Windows.Forms.Label()
        Me.grpBlocks = New System.Windows.Forms.GroupBox()
        CType(Me.err_MSP_Layers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLayerProperties.SuspendLayout()
        Me.grpLayerTable.SuspendLayout()
        Me.tabMSP_Blocks.SuspendLayout()
        CType(Me.dgvMSPBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMSP_Layers.SuspendLayout()
        CType(Me.dgvLayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMSP_DATA.SuspendLayout()
        Me.grpBlocks.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDrawingName
        '
        Me.lblDrawingName.AutoSize = True
        Me.lblDrawingName.Location = New System.Drawing.Point(57, 15)
        Me.lblDrawingName.Name = "lblDrawingName"
        Me.lblDrawingName.Size = New System.Drawing.Size(80, 13)
        Me.lblDrawingName.TabIndex = 0
        Me.lblDrawingName.Text = "Drawing Name:"
        Me.lblDrawingName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDrawingVersion
        '
        Me.lblDrawingVersion.AutoSize = True
        Me.lblDrawingVersion.Location = New System.Drawing.Point(57, 44)
        Me.lblDrawingVersion.Name = "lblDrawingVersion"
        Me.lblDrawingVersion.Size = New System.Drawing.Size(87, 13)
        Me.lblDrawingVersion.TabIndex = 1
        Me.lblDrawingVersion.Text = "Drawing Version:"
        Me.lblDrawingVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDrawingName
        '
        Me.txtDrawingName.Enabled = False
        Me.txtDrawingName.Location = New System.Drawing.Point(150, 12)
        Me.txtDrawingName.Name = "txtDrawingName"
        Me.txtDrawingName.Size = New System.Drawing.Size(378, 20)
        Me.txtDrawingName.TabIndex = 4
        '
        'txtDrawingVersion
        '
        Me.txtDrawingVersion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDrawingVersion.Enabled = False
        Me.txtDrawingVersion.Location = New System.Drawing.Point(150, 41)
        Me.txtDrawingVersion.Name = "txtDrawingVersion"
        Me.txtDrawingVersion.Size = New System.Drawing.Size(145, 20)
        Me.txtDrawingVersion.TabIndex = 5
        '
        'lblLayerCountMaster
        '
        Me.lblLayerCountMaster.AutoSize = True
        Me.lblLayerCountMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLayerCountMaster.Location = New System.Drawing.Point(12, 18)
        Me.lblLayerCountMaster.Name = "lblLayerCountMaster"
        Me.lblLayerCountMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayerCountMaster.Size = New System.Drawing.Size(136, 15)
        Me.lblLayerCountMaster.TabIndex = 7
        Me.lblLayerCountMaster.Text = "SDMP Template Count:"
        Me.lblLayerCountMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(856, 400)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdExportToExcel
        '
        Me.cmdExportToExcel.Location = New System.Drawing.Point(485, 400)
        Me.cmdExportToExcel.Name = "cmdExportToExcel"
        Me.cmdExportToExcel.Size = New System.Drawing.Size(75, 23)
        Me.cmdExportToExcel.TabIndex = 9
        Me.cmdExportToExcel.Text = "Export"
        Me.cmdExportToExcel.UseVisualStyleBackColor = True
        '
        'err_MSP_Layers
        '
        Me.err_MSP_Layers.ContainerControl = Me
        '
        'lblLYR_TBL_Missing
        '
        Me.lblLYR_TBL_Missing.AutoSize = True
        Me.lblLYR_TBL_Missing.Location = New System.Drawing.Point(47, 15)
        Me.lblLYR_TBL_Missing.Name = "lblLYR_TBL_Missing"
        Me.lblLYR_TBL_Missing.Size = New System.Drawing.Size(74, 13)
        Me.lblLYR_TBL_Missing.TabIndex = 10
        Me.lblLYR_TBL_Missing.Text = "Missing Layer:"
        Me.lblLYR_TBL_Missing.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLYR_DWG_Missing
        '
        Me.lblLYR_DWG_Missing.AutoSize = True
        Me.lblLYR_DWG_Missing.Location = New System.Drawing.Point(74, 105)
        Me.lblLYR_DWG_Missing.Name = "lblLYR_DWG_Missing"
        Me.lblLYR_DWG_Missing.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lblLYR_DWG_Missing.Size = New System.Drawing.Size(74, 16)
        Me.lblLYR_DWG_Missing.TabIndex = 10
        Me.lblLYR_DWG_Missing.Text = "Missing Layer:"
        Me.lblLYR_DWG_Missing.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLYR_DWG_BAD_Color
        '
        Me.lblLYR_DWG_BAD_Color.AutoSize = True
        Me.lblLYR_DWG_BAD_Color.Location = New System.Drawing.Point(62, 136)
        Me.lblLYR_DWG_BAD_Color.Name = "lblLYR_DWG_BAD_Color"
        Me.lblLYR_DWG_BAD_Color.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLYR_DWG_BAD_Color.Size = New System.Drawing.Size(86, 13)
        Me.lblLYR_DWG_BAD_Color.TabIndex = 11
        Me.lblLYR_DWG_BAD_Color.Text = "Color Mis Match:"
        Me.lblLYR_DWG_BAD_Color.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLYR_DWG_BAD_LineTyp
        '
        Me.lblLYR_DWG_BAD_LineTyp.AutoSize = True
        Me.lblLYR_DWG_BAD_LineTyp.Location = New System.Drawing.Point(39, 165)
        Me.lblLYR_DWG_BAD_LineTyp.Name = "lblLYR_DWG_BAD_LineTyp"
        Me.lblLYR_DWG_BAD_LineTyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLYR_DWG_BAD_LineTyp.Size = New System.Drawing.Size(109, 13)
        Me.lblLYR_DWG_BAD_LineTyp.TabIndex = 12
        Me.lblLYR_DWG_BAD_LineTyp.Text = "Line Type Mis Match:"
        Me.lblLYR_DWG_BAD_LineTyp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLYR_DWG_BAD_LineWt
        '
        Me.lblLYR_DWG_BAD_LineWt.AutoSize = True
        Me.lblLYR_DWG_BAD_LineWt.Location = New System.Drawing.Point(29, 192)
        Me.lblLYR_DWG_BAD_LineWt.Name = "lblLYR_DWG_BAD_LineWt"
        Me.lblLYR_DWG_BAD_LineWt.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lblLYR_DWG_BAD_LineWt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLYR_DWG_BAD_LineWt.Size = New System.Drawing.Size(119, 16)
        Me.lblLYR_DWG_BAD_LineWt.TabIndex = 13
        Me.lblLYR_DWG_BAD_LineWt.Text = "Line Weight Mis Match:"
        Me.lblLYR_DWG_BAD_LineWt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLayerProperties
        '
        Me.grpLayerProperties.Controls.Add(Me.txtLYR_DRG_Missing)
        Me.grpLayerProperties.Controls.Add(Me.txtLYR_DRG_BAD_LineWt)
        Me.grpLayerProperties.Controls.Add(Me.txtLYR_DRG_BAD_LineTyp)
        Me.grpLayerProperties.Controls.Add(Me.txtLYR_DRG_BAD_Color)
        Me.grpLayerProperties.Controls.Add(Me.txtNewLayer)
        Me.grpLayerProperties.Controls.Add(Me.txtLayerCompliant)
        Me.grpLayerProperties.Controls.Add(Me.txtDWGLayerCount)
        Me.grpLayerProperties.Controls.Add(Me.txtMasterLayerCount)
        Me.grpLayerProperties.Controls.Add(Me.lblDWGLayerCount)
        Me.grpLayerProperties.Controls.Add(Me.lblLYR_DWG_Missing)
        Me.grpLayerProperties.Controls.Add(Me.lblLYR_DWG_BAD_LineWt)
        Me.grpLayerProperties.Controls.Add(Me.lblLYR_DWG_BAD_Color)
        Me.grpLayerProperties.Controls.Add(Me.lblLYR_DWG_BAD_LineTyp)
        Me.grpLayerProperties.Controls.Add(Me.lblLayerCountMaster)
        Me.grpLayerProperties.Controls.Add(Me.lblNewLayer)
        Me.grpLayerProperties.Controls.Add(Me.lblLayerCompliant)
        Me.grpLayerProperties.Location = New System.Drawing.Point(485, 127)
        Me.grpLayerProperties.Name = "grpLayerProperties"
        Me.grpLayerProperties.Size = New System.Drawing.Size(236, 256)
        Me.grpLayerProperties.TabIndex = 14
        Me.grpLayerProperties.TabStop = False
        Me.grpLayerProperties.Text = "Layer Properties"
        '
        'txtLYR_DRG_Missing
        '
        Me.txtLYR_DRG_Missing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLYR_DRG_Missing.Enabled = False
        Me.txtLYR_DRG_Missing.Location = New System.Drawing.Point(154, 105)
        Me.txtLYR_DRG_Missing.Name = "txtLYR_DRG_Missing"
        Me.txtLYR_DRG_Missing.Size = New System.Drawing.Size(63, 20)
        Me.txtLYR_DRG_Missing.TabIndex = 27
        Me.txtLYR_DRG_Missing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLYR_DRG_BAD_LineWt
        '
        Me.txtLYR_DRG_BAD_LineWt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLYR_DRG_BAD_LineWt.Enabled = False
        Me.txtLYR_DRG_BAD_LineWt.Location = New System.Drawing.Point(154, 192)
        Me.txtLYR_DRG_BAD_LineWt.Name = "txtLYR_DRG_BAD_LineWt"
        Me.txtLYR_DRG_BAD_LineWt.Size = New System.Drawing.Size(63, 20)
        Me.txtLYR_DRG_BAD_LineWt.TabIndex = 26
        Me.txtLYR_DRG_BAD_LineWt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLYR_DRG_BAD_LineTyp
        '
        Me.txtLYR_DRG_BAD_LineTyp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLYR_DRG_BAD_LineTyp.Enabled = False
        Me.txtLYR_DRG_BAD_LineTyp.Location = New System.Drawing.Point(154, 163)
        Me.txtLYR_DRG_BAD_LineTyp.Name = "txtLYR_DRG_BAD_LineTyp"
        Me.txtLYR_DRG_BAD_LineTyp.Size = New System.Drawing.Size(63, 20)
        Me.txtLYR_DRG_BAD_LineTyp.TabIndex = 25
        Me.txtLYR_DRG_BAD_LineTyp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLYR_DRG_BAD_Color
        '
        Me.txtLYR_DRG_BAD_Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLYR_DRG_BAD_Color.Enabled = False
        Me.txtLYR_DRG_BAD_Color.Location = New System.Drawing.Point(154, 134)
        Me.txtLYR_DRG_BAD_Color.Name = "txtLYR_DRG_BAD_Color"
        Me.txtLYR_DRG_BAD_Color.Size = New System.Drawing.Size(63, 20)
        Me.txtLYR_DRG_BAD_Color.TabIndex = 24
        Me.txtLYR_DRG_BAD_Color.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewLayer
        '
        Me.txtNewLayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewLayer.Enabled = False
        Me.txtNewLayer.Location = New System.Drawing.Point(154, 218)
        Me.txtNewLayer.Name = "txtNewLayer"
        Me.txtNewLayer.Size = New System.Drawing.Size(63, 20)
        Me.txtNewLayer.TabIndex = 23
        Me.txtNewLayer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLayerCompliant
        '
        Me.txtLayerCompliant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLayerCompliant.Enabled = False
        Me.txtLayerCompliant.Location = New System.Drawing.Point(154, 76)
        Me.txtLayerCompliant.Name = "txtLayerCompliant"
        Me.txtLayerCompliant.Size = New System.Drawing.Size(63, 20)
        Me.txtLayerCompliant.TabIndex = 22
        Me.txtLayerCompliant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDWGLayerCount
        '
        Me.txtDWGLayerCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDWGLayerCount.Enabled = False
        Me.txtDWGLayerCount.Location = New System.Drawing.Point(154, 47)
        Me.txtDWGLayerCount.Name = "txtDWGLayerCount"
        Me.txtDWGLayerCount.Size = New System.Drawing.Size(63, 20)
        Me.txtDWGLayerCount.TabIndex = 21
        Me.txtDWGLayerCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMasterLayerCount
        '
        Me.txtMasterLayerCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMasterLayerCount.Enabled = False
        Me.txtMasterLayerCount.Location = New System.Drawing.Point(154, 18)
        Me.txtMasterLayerCount.Name = "txtMasterLayerCount"
        Me.txtMasterLayerCount.Size = New System.Drawing.Size(63, 20)
        Me.txtMasterLayerCount.TabIndex = 20
        Me.txtMasterLayerCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDWGLayerCount
        '
        Me.lblDWGLayerCount.AutoSize = True
        Me.lblDWGLayerCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDWGLayerCount.Location = New System.Drawing.Point(1, 48)
        Me.lblDWGLayerCount.Name = "lblDWGLayerCount"
        Me.lblDWGLayerCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDWGLayerCount.Size = New System.Drawing.Size(147, 15)
        Me.lblDWGLayerCount.TabIndex = 19
        Me.lblDWGLayerCount.Text = "Active DWG Layers Count:"
        Me.lblDWGLayerCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNewLayer
        '
        Me.lblNewLayer.AutoSize = True
        Me.lblNewLayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewLayer.Location = New System.Drawing.Point(80, 218)
        Me.lblNewLayer.Name = "lblNewLayer"
        Me.lblNewLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewLayer.Size = New System.Drawing.Size(68, 15)
        Me.lblNewLayer.TabIndex = 16
        Me.lblNewLayer.Text = "New Layer:"
        '
        'lblLayerCompliant
        '
        Me.lblLayerCompliant.AutoSize = True
        Me.lblLayerCompliant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLayerCompliant.Location = New System.Drawing.Point(43, 76)
        Me.lblLayerCompliant.Name = "lblLayerCompliant"
        Me.lblLayerCompliant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayerCompliant.Size = New System.Drawing.Size(105, 15)
        Me.lblLayerCompliant.TabIndex = 17
        Me.lblLayerCompliant.Text = "Layers Compliant:"
        Me.lblLayerCompliant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLayerTable
        '
        Me.grpLayerTable.Controls.Add(Me.lblLYR_TBL_Missing)
        Me.grpLayerTable.Controls.Add(Me.lblLYR_TBL_BAD_LineWt)
        Me.grpLayerTable.Controls.Add(Me.lblLYR_TBL_BAD_Color)
        Me.grpLayerTable.Controls.Add(Me.lblLYR_TBL_BAD_LineTyp)
        Me.grpLayerTable.Location = New System.Drawing.Point(743, 130)
        Me.grpLayerTable.Name = "grpLayerTable"
        Me.grpLayerTable.Size = New System.Drawing.Size(206, 118)
        Me.grpLayerTable.TabIndex = 15
        Me.grpLayerTable.TabStop = False
        Me.grpLayerTable.Text = "Layer Table"
        '
        'lblLYR_TBL_BAD_LineWt
        '
        Me.lblLYR_TBL_BAD_LineWt.AutoSize = True
        Me.lblLYR_TBL_BAD_LineWt.Location = New System.Drawing.Point(2, 90)
        Me.lblLYR_TBL_BAD_LineWt.Name = "lblLYR_TBL_BAD_LineWt"
        Me.lblLYR_TBL_BAD_LineWt.Size = New System.Drawing.Size(119, 13)
        Me.lblLYR_TBL_BAD_LineWt.TabIndex = 13
        Me.lblLYR_TBL_BAD_LineWt.Text = "Line Weight Mis Match:"
        Me.lblLYR_TBL_BAD_LineWt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLYR_TBL_BAD_Color
        '
        Me.lblLYR_TBL_BAD_Color.AutoSize = True
        Me.lblLYR_TBL_BAD_Color.Location = New System.Drawing.Point(35, 40)
        Me.lblLYR_TBL_BAD_Color.Name = "lblLYR_TBL_BAD_Color"
        Me.lblLYR_TBL_BAD_Color.Size = New System.Drawing.Size(86, 13)
        Me.lblLYR_TBL_BAD_Color.TabIndex = 11
        Me.lblLYR_TBL_BAD_Color.Text = "Color Mis Match:"
        Me.lblLYR_TBL_BAD_Color.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLYR_TBL_BAD_LineTyp
        '
        Me.lblLYR_TBL_BAD_LineTyp.AutoSize = True
        Me.lblLYR_TBL_BAD_LineTyp.Location = New System.Drawing.Point(12, 65)
        Me.lblLYR_TBL_BAD_LineTyp.Name = "lblLYR_TBL_BAD_LineTyp"
        Me.lblLYR_TBL_BAD_LineTyp.Size = New System.Drawing.Size(109, 13)
        Me.lblLYR_TBL_BAD_LineTyp.TabIndex = 12
        Me.lblLYR_TBL_BAD_LineTyp.Text = "Line Type Mis Match:"
        Me.lblLYR_TBL_BAD_LineTyp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabMSP_Blocks
        '
        Me.tabMSP_Blocks.Controls.Add(Me.dgvMSPBlock)
        Me.tabMSP_Blocks.Location = New System.Drawing.Point(4, 22)
        Me.tabMSP_Blocks.Name = "tabMSP_Blocks"
        Me.tabMSP_Blocks.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMSP_Blocks.Size = New System.Drawing.Size(403, 292)
        Me.tabMSP_Blocks.TabIndex = 1
        Me.tabMSP_Blocks.Text = "MSP Blocks"
        Me.tabMSP_Blocks.UseVisualStyleBackColor = True
        '
        'dgvMSPBlock
        '
        Me.dgvMSPBlock.AllowUserToAddRows = False
        Me.dgvMSPBlock.AllowUserToDeleteRows = False
        Me.dgvMSPBlock.AllowUserToResizeColumns = False
        Me.dgvMSPBlock.AllowUserToResizeRows = False
        Me.dgvMSPBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMSPBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DrawingBlocks})
        Me.dgvMSPBlock.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMSPBlock.EnableHeadersVisualStyles = False
        Me.dgvMSPBlock.Location = New System.Drawing.Point(3, 3)
        Me.dgvMSPBlock.MultiSelect = False
        Me.dgvMSPBlock.Name = "dgvMSPBlock"
        Me.dgvMSPBlock.RowHeadersVisible = False
        Me.dgvMSPBlock.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMSPBlock.Size = New System.Drawing.Size(400, 283)
        Me.dgvMSPBlock.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Template Blocks "
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DrawingBlocks
        '
        Me.DrawingBlocks.HeaderText = "Drawing Blocks"
        Me.DrawingBlocks.Name = "DrawingBlocks"
        '
        'tabMSP_Layers
        '
        Me.tabMSP_Layers.Controls.Add(Me.dgvLayers)
        Me.tabMSP_Layers.Location = New System.Drawing.Point(4, 22)
        Me.tabMSP_Layers.Name = "tabMSP_Layers"
        Me.tabMSP_Layers.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMSP_Layers.Size = New System.Drawing.Size(403, 292)
        Me.tabMSP_Layers.TabIndex = 0
        Me.tabMSP_Layers.Text = "MSP Layers"
        Me.tabMSP_Layers.UseVisualStyleBackColor = True
        '
        'dgvLayers
        '
        Me.dgvLayers.AllowUserToAddRows = False
        Me.dgvLayers.AllowUserToDeleteRows = False
        Me.dgvLayers.AllowUserToResizeColumns = False
        Me.dgvLayers.AllowUserToResizeRows = False
        Me.dgvLayers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLayers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Layer_Name, Me.LayerRemarks, Me.LayersOverride})
        Me.dgvLayers.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLayers.EnableHeadersVisualStyles = False
        Me.dgvLayers.Location = New System.Drawing.Point(4, 3)
        Me.dgvLayers.MultiSelect = False
        Me.dgvLayers.Name = "dgvLayers"
        Me.dgvLayers.RowHeadersVisible = False
        Me.dgvLayers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvLayers.Size = New System.Drawing.Size(400, 293)
        Me.dgvLayers.TabIndex = 0
        '
        'Layer_Name
        '
        Me.Layer_Name.HeaderText = "Template Layers"
        Me.Layer_Name.Name = "Layer_Name"
        '
        'LayerRemarks
        '
        Me.LayerRemarks.HeaderText = "Remarks"
        Me.LayerRemarks.Name = "LayerRemarks"
        '
        'LayersOverride
        '
        Me.LayersOverride.HeaderText = "Layer Override"
        Me.LayersOverride.Name = "LayersOverride"
        '
        'tabMSP_DATA
        '
        Me.tabMSP_DATA.Controls.Add(Me.tabMSP_Layers)
        Me.tabMSP_DATA.Controls.Add(Me.tabMSP_Blocks)
        Me.tabMSP_DATA.Location = New System.Drawing.Point(56, 105)
        Me.tabMSP_DATA.Name = "tabMSP_DATA"
        Me.tabMSP_DATA.SelectedIndex = 0
        Me.tabMSP_DATA.Size = New System.Drawing.Size(411, 318)
        Me.tabMSP_DATA.TabIndex = 3
        '
        'lblBlocksTotal
        '
        Me.lblBlocksTotal.AutoSize = True
        Me.lblBlocksTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlocksTotal.Location = New System.Drawing.Point(8, 16)
        Me.lblBlocksTotal.Name = "lblBlocksTotal"
        Me.lblBlocksTotal.Size = New System.Drawing.Size(136, 15)
        Me.lblBlocksTotal.TabIndex = 19
        Me.lblBlocksTotal.Text = "SDMP Template Count:"
        '
        'lblBlockCountInDrg
        '
        Me.lblBlockCountInDrg.AutoSize = True
        Me.lblBlockCountInDrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlockCountInDrg.Location = New System.Drawing.Point(40, 68)
        Me.lblBlockCountInDrg.Name = "lblBlockCountInDrg"
        Me.lblBlockCountInDrg.Size = New System.Drawing.Size(108, 15)
        Me.lblBlockCountInDrg.TabIndex = 21
        Me.lblBlockCountInDrg.Text = "Blocks In Drawing:"
        '
        'lblMissingBlocks
        '
        Me.lblMissingBlocks.AutoSize = True
        Me.lblMissingBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissingBlocks.Location = New System.Drawing.Point(52, 41)
        Me.lblMissingBlocks.Name = "lblMissingBlocks"
        Me.lblMissingBlocks.Size = New System.Drawing.Size(92, 15)
        Me.lblMissingBlocks.TabIndex = 22
        Me.lblMissingBlocks.Text = "Blocks Missing:"
        '
        'lblBlocksNewBlocks
        '
        Me.lblBlocksNewBlocks.AutoSize = True
        Me.lblBlocksNewBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlocksNewBlocks.Location = New System.Drawing.Point(28, 96)
        Me.lblBlocksNewBlocks.Name = "lblBlocksNewBlocks"
        Me.lblBlocksNewBlocks.Size = New System.Drawing.Size(116, 15)
        Me.lblBlocksNewBlocks.TabIndex = 23
        Me.lblBlocksNewBlocks.Text = "NEW Blocks(Table):"
        '
        'lblDesignType
        '
        Me.lblDesignType.AutoSize = True
        Me.lblDesignType.Location = New System.Drawing.Point(331, 43)
        Me.lblDesignType.Name = "lblDesignType"
        Me.lblDesignType.Size = New System.Drawing.Size(70, 13)
        Me.lblDesignType.TabIndex = 24
        Me.lblDesignType.Text = "Design Type:"
        '
        'cboDesignType
        '
        Me.cboDesignType.FormattingEnabled = True
        Me.cboDesignType.Location = New System.Drawing.Point(407, 40)
        Me.cboDesignType.Name = "cboDesignType"
        Me.cboDesignType.Size = New System.Drawing.Size(121, 21)
        Me.cboDesignType.TabIndex = 25
        '
        'lblLineDetect
        '
        Me.lblLineDetect.AutoSize = True
        Me.lblLineDetect.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineDetect.ForeColor = System.Drawing.Color.Red
        Me.lblLineDetect.Location = New System.Drawing.Point(57, 73)
        Me.lblLineDetect.Name = "lblLineDetect"
        Me.lblLineDetect.Size = New System.Drawing.Size(80, 17)
        Me.lblLineDetect.TabIndex = 26
        Me.lblLineDetect.Text = "Line Detect"
        '
        'grpBlocks
        '
        Me.grpBlocks.Controls.Add(Me.lblBlocksTotal)
        Me.grpBlocks.Controls.Add(Me.lblBlockCountInDrg)
        Me.grpBlocks.Controls.Add(Me.lblMissingBlocks)
        Me.grpBlocks.Controls.Add(Me.lblBlocksNewBlocks)
        Me.grpBlocks.Location = New System.Drawing.Point(743, 254)
        Me.grpBlocks.Name = "grpBlocks"
        Me.grpBlocks.Size = New System.Drawing.Size(206, 129)
        Me.grpBlocks.TabIndex = 27
        Me.grpBlocks.TabStop = False
        Me.grpBlocks.Text = "Block Table"
        '
        'frmSpatial_Data_QA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 474)
        Me.Controls.Add(Me.grpBlocks)
        Me.Controls.Add(Me.lblLineDetect)
        Me.Controls.Add(Me.cboDesignType)
        Me.Controls.Add(Me.lblDesignType)
        Me.Controls.Add(Me.grpLayerTable)
        Me.Controls.Add(Me.grpLayerProperties)
        Me.Controls.Add(Me.cmdExportToExcel)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtDrawingVersion)
        Me.Controls.Add(Me.txtDrawingName)
        Me.Controls.Add(Me.tabMSP_DATA)
        Me.Controls.Add(Me.lblDrawingVersion)
        Me.Controls.Add(Me.lblDrawingName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSpatial_Data_QA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spatial Data QA"
        CType(Me.err_MSP_Layers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLayerProperties.ResumeLayout(False)
        Me.grpLayerProperties.PerformLayout()
        Me.grpLayerTable.ResumeLayout(False)
        Me.grpLayerTable.PerformLayout()
        Me.tabMSP_Blocks.ResumeLayout(False)
        CType(Me.dgvMSPBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMSP_Layers.ResumeLayout(False)
        CType(Me.dgvLayers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMSP_DATA.ResumeLayout(False)
        Me.grpBlocks.ResumeLayout(False)
        Me.grpBlocks.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDrawingName As System.Windows.Forms.Label
    Friend WithEvents lblDrawingVersion As System.Windows.Forms.Label
    Friend WithEvents txtDrawingName As System.Windows.Forms.TextBox
    Friend WithEvents txtDrawingVersion As System.Windows.Forms.TextBox
    Friend WithEvents lblLayerCountMaster As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdExportToExcel As System.Windows.Forms.Button
    Friend WithEvents err_MSP_Layers As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblLYR_DWG_Missing As System.Windows.Forms.Label
    Friend WithEvents lblLYR_DWG_BAD_Color As System.Windows.Forms.Label
    Friend WithEvents lblLYR_DWG_BAD_LineTyp As System.Windows.Forms.Label
    Friend WithEvents grpLayerTable As System.Windows.Forms.GroupBox
    Friend WithEvents lblLYR_TBL_Missing As System.Windows.Forms.Label
    Friend WithEvents lblLYR_TBL_BAD_LineWt As System.Windows.Forms.Label
    Friend WithEvents lblLYR_TBL_BAD_Color As System.Windows.Forms.Label
    Friend WithEvents lblLYR_TBL_BAD_LineTyp As System.Windows.Forms.Label
    Friend WithEvents grpLayerProperties As System.Windows.Forms.GroupBox
    Friend WithEvents lblLYR_DWG_BAD_LineWt As System.Windows.Forms.Label
    Friend WithEvents lblLayerCompliant As System.Windows.Forms.Label
    Friend WithEvents lblNewLayer As System.Windows.Forms.Label
    Friend WithEvents tabMSP_DATA As System.Windows.Forms.TabControl
    Friend WithEvents tabMSP_Layers As System.Windows.Forms.TabPage
    Friend WithEvents dgvLayers As System.Windows.Forms.DataGridView
    Friend WithEvents tabMSP_Blocks As System.Windows.Forms.TabPage
    Friend WithEvents dgvMSPBlock As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawingBlocks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblBlocksTotal As System.Windows.Forms.Label
    Friend WithEvents lblBlockCountInDrg As System.Windows.Forms.Label
    Friend WithEvents lblBlocksNewBlocks As System.Windows.Forms.Label
    Friend WithEvents lblMissingBlocks As System.Windows.Forms.Label
    Friend WithEvents cboDesignType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDesignType As System.Windows.Forms.Label
    Friend WithEvents lblLineDetect As System.Windows.Forms.Label
    Friend WithEvents lblDWGLayerCount As System.Windows.Forms.Label
    Friend WithEvents txtMasterLayerCount As System.Windows.Forms.TextBox
    Friend WithEvents txtLYR_DRG_Missing As System.Windows.Forms.TextBox
    Friend WithEvents txtLYR_DRG_BAD_LineWt As System.Windows.Forms.TextBox
    Friend WithEvents txtLYR_DRG_BAD_LineTyp As System.Windows.Forms.TextBox
    Friend WithEvents txtLYR_DRG_BAD_Color As System.Windows.Forms.TextBox
    Friend WithEvents txtNewLayer As System.Windows.Forms.TextBox
    Friend WithEvents txtLayerCompliant As System.Windows.Forms.TextBox
    Friend WithEvents txtDWGLayerCount As System.Windows.Forms.TextBox
    Friend WithEvents grpBlocks As System.Windows.Forms.GroupBox
    Friend WithEvents Layer_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LayerRemarks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LayersOverride As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
