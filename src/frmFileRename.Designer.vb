<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileRename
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtFolderName = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.txtBatchGeoCode = New System.Windows.Forms.TextBox()
        Me.lblBatchGeoCode = New System.Windows.Forms.Label()
        Me.dgvFileData = New System.Windows.Forms.DataGridView()
        Me.Existing_File_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Changed_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdRename = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.grpTagPosition = New System.Windows.Forms.GroupBox()
        Me.rdoSuffix = New System.Windows.Forms.RadioButton()
        Me.rdoPrefix = New System.Windows.Forms.RadioButton()
        Me.grpTagOption = New System.Windows.Forms.GroupBox()
        Me.rdoRemove = New System.Windows.Forms.RadioButton()
        Me.rdoAdd = New System.Windows.Forms.RadioButton()
        Me.cmdUpdateXML = New System.Windows.Forms.Button()
        Me.chkUpdateXML = New System.Windows.Forms.CheckBox()
        Me.cmdRevert = New System.Windows.Forms.Button()
        CType(Me.dgvFileData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTagPosition.SuspendLayout()
        Me.grpTagOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(391, 566)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtFolderName
        '
        Me.txtFolderName.Location = New System.Drawing.Point(54, 43)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Size = New System.Drawing.Size(306, 20)
        Me.txtFolderName.TabIndex = 1
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(391, 40)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'txtBatchGeoCode
        '
        Me.txtBatchGeoCode.Location = New System.Drawing.Point(54, 94)
        Me.txtBatchGeoCode.Name = "txtBatchGeoCode"
        Me.txtBatchGeoCode.Size = New System.Drawing.Size(133, 20)
        Me.txtBatchGeoCode.TabIndex = 3
        '
        'lblBatchGeoCode
        '
        Me.lblBatchGeoCode.AutoSize = True
        Me.lblBatchGeoCode.Location = New System.Drawing.Point(51, 75)
        Me.lblBatchGeoCode.Name = "lblBatchGeoCode"
        Me.lblBatchGeoCode.Size = New System.Drawing.Size(89, 13)
        Me.lblBatchGeoCode.TabIndex = 4
        Me.lblBatchGeoCode.Text = "Batch Geo Code:"
        '
        'dgvFileData
        '
        Me.dgvFileData.AllowUserToAddRows = False
        Me.dgvFileData.AllowUserToDeleteRows = False
        Me.dgvFileData.AllowUserToResizeColumns = False
        Me.dgvFileData.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFileData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvFileData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFileData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Existing_File_Name, Me.Changed_Name})
        Me.dgvFileData.EnableHeadersVisualStyles = False
        Me.dgvFileData.Location = New System.Drawing.Point(31, 175)
        Me.dgvFileData.Name = "dgvFileData"
        Me.dgvFileData.RowHeadersVisible = False
        Me.dgvFileData.Size = New System.Drawing.Size(435, 341)
        Me.dgvFileData.TabIndex = 5
        '
        'Existing_File_Name
        '
        Me.Existing_File_Name.HeaderText = "Existing File Name"
        Me.Existing_File_Name.Name = "Existing_File_Name"
        Me.Existing_File_Name.Width = 215
        '
        'Changed_Name
        '
        Me.Changed_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Changed_Name.HeaderText = "Changed Name"
        Me.Changed_Name.Name = "Changed_Name"
        '
        'cmdRename
        '
        Me.cmdRename.Location = New System.Drawing.Point(31, 566)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.Size = New System.Drawing.Size(109, 23)
        Me.cmdRename.TabIndex = 6
        Me.cmdRename.Text = "Update File Name"
        Me.cmdRename.UseVisualStyleBackColor = True
        '
        'grpTagPosition
        '
        Me.grpTagPosition.Controls.Add(Me.rdoSuffix)
        Me.grpTagPosition.Controls.Add(Me.rdoPrefix)
        Me.grpTagPosition.Location = New System.Drawing.Point(202, 75)
        Me.grpTagPosition.Name = "grpTagPosition"
        Me.grpTagPosition.Size = New System.Drawing.Size(158, 39)
        Me.grpTagPosition.TabIndex = 8
        Me.grpTagPosition.TabStop = False
        Me.grpTagPosition.Text = "Tag Position:"
        '
        'rdoSuffix
        '
        Me.rdoSuffix.AutoSize = True
        Me.rdoSuffix.Location = New System.Drawing.Point(87, 16)
        Me.rdoSuffix.Name = "rdoSuffix"
        Me.rdoSuffix.Size = New System.Drawing.Size(51, 17)
        Me.rdoSuffix.TabIndex = 1
        Me.rdoSuffix.TabStop = True
        Me.rdoSuffix.Text = "Suffix"
        Me.rdoSuffix.UseVisualStyleBackColor = True
        '
        'rdoPrefix
        '
        Me.rdoPrefix.AutoSize = True
        Me.rdoPrefix.Location = New System.Drawing.Point(9, 16)
        Me.rdoPrefix.Name = "rdoPrefix"
        Me.rdoPrefix.Size = New System.Drawing.Size(51, 17)
        Me.rdoPrefix.TabIndex = 0
        Me.rdoPrefix.TabStop = True
        Me.rdoPrefix.Text = "Prefix"
        Me.rdoPrefix.UseVisualStyleBackColor = True
        '
        'grpTagOption
        '
        Me.grpTagOption.Controls.Add(Me.rdoRemove)
        Me.grpTagOption.Controls.Add(Me.rdoAdd)
        Me.grpTagOption.Location = New System.Drawing.Point(202, 120)
        Me.grpTagOption.Name = "grpTagOption"
        Me.grpTagOption.Size = New System.Drawing.Size(158, 39)
        Me.grpTagOption.TabIndex = 9
        Me.grpTagOption.TabStop = False
        Me.grpTagOption.Text = "Tag Option"
        '
        'rdoRemove
        '
        Me.rdoRemove.AutoSize = True
        Me.rdoRemove.Location = New System.Drawing.Point(87, 16)
        Me.rdoRemove.Name = "rdoRemove"
        Me.rdoRemove.Size = New System.Drawing.Size(65, 17)
        Me.rdoRemove.TabIndex = 1
        Me.rdoRemove.TabStop = True
        Me.rdoRemove.Text = "Remove"
        Me.rdoRemove.UseVisualStyleBackColor = True
        '
        'rdoAdd
        '
        Me.rdoAdd.AutoSize = True
        Me.rdoAdd.Location = New System.Drawing.Point(9, 16)
        Me.rdoAdd.Name = "rdoAdd"
        Me.rdoAdd.Size = New System.Drawing.Size(44, 17)
        Me.rdoAdd.TabIndex = 0
        Me.rdoAdd.TabStop = True
        Me.rdoAdd.Text = "Add"
        Me.rdoAdd.UseVisualStyleBackColor = True
        '
        'cmdUpdateXML
        '
        Me.cmdUpdateXML.Location = New System.Drawing.Point(211, 566)
        Me.cmdUpdateXML.Name = "cmdUpdateXML"
        Me.cmdUpdateXML.Size = New System.Drawing.Size(109, 23)
        Me.cmdUpdateXML.TabIndex = 10
        Me.cmdUpdateXML.Text = "Update XML DATA"
        Me.cmdUpdateXML.UseVisualStyleBackColor = True
        '
        'chkUpdateXML
        '
        Me.chkUpdateXML.AutoSize = True
        Me.chkUpdateXML.Checked = True
        Me.chkUpdateXML.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateXML.Location = New System.Drawing.Point(31, 532)
        Me.chkUpdateXML.Name = "chkUpdateXML"
        Me.chkUpdateXML.Size = New System.Drawing.Size(83, 17)
        Me.chkUpdateXML.TabIndex = 11
        Me.chkUpdateXML.Text = "UpdateXML"
        Me.chkUpdateXML.UseVisualStyleBackColor = True
        '
        'cmdRevert
        '
        Me.cmdRevert.Location = New System.Drawing.Point(391, 528)
        Me.cmdRevert.Name = "cmdRevert"
        Me.cmdRevert.Size = New System.Drawing.Size(75, 23)
        Me.cmdRevert.TabIndex = 12
        Me.cmdRevert.Text = "Revert"
        Me.cmdRevert.UseVisualStyleBackColor = True
        '
        'frmFileRename
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(504, 618)
        Me.Controls.Add(Me.cmdRevert)
        Me.Controls.Add(Me.chkUpdateXML)
        Me.Controls.Add(Me.cmdUpdateXML)
        Me.Controls.Add(Me.grpTagOption)
        Me.Controls.Add(Me.grpTagPosition)
        Me.Controls.Add(Me.cmdRename)
        Me.Controls.Add(Me.dgvFileData)
        Me.Controls.Add(Me.lblBatchGeoCode)
        Me.Controls.Add(Me.txtBatchGeoCode)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtFolderName)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFileRename"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Rename"
        CType(Me.dgvFileData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTagPosition.ResumeLayout(False)
        Me.grpTagPosition.PerformLayout()
        Me.grpTagOption.ResumeLayout(False)
        Me.grpTagOption.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtFolderName As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents txtBatchGeoCode As System.Windows.Forms.TextBox
    Friend WithEvents lblBatchGeoCode As System.Windows.Forms.Label
    Friend WithEvents dgvFileData As System.Windows.Forms.DataGridView
    Friend WithEvents Existing_File_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Changed_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdRename As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents grpTagPosition As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSuffix As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPrefix As System.Windows.Forms.RadioButton
    Friend WithEvents grpTagOption As System.Windows.Forms.GroupBox
    Friend WithEvents rdoRemove As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAdd As System.Windows.Forms.RadioButton
    Friend WithEvents cmdUpdateXML As System.Windows.Forms.Button
    Friend WithEvents chkUpdateXML As System.Windows.Forms.CheckBox
    Friend WithEvents cmdRevert As System.Windows.Forms.Button
End Class
