Partial Public Class frmAlphaDist
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTextBoxColumn7 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents chkRemote As System.Windows.Forms.CheckBox
    Friend WithEvents txtConsume As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTime As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn6 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblConsume As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dgProds As System.Windows.Forms.DataGrid
    Friend WithEvents grpTop As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents optTop10 As System.Windows.Forms.RadioButton
    Friend WithEvents optTop25 As System.Windows.Forms.RadioButton
    Friend WithEvents optTop50 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents optTop100 As System.Windows.Forms.RadioButton
    Friend WithEvents chkCat1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCat2 As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents chkCat3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCat4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCat5 As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents chkCat6 As System.Windows.Forms.CheckBox
    Friend WithEvents grpCategories As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExecute As System.Windows.Forms.Button
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents txtErrors As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpTop = New System.Windows.Forms.GroupBox
        Me.optTop100 = New System.Windows.Forms.RadioButton
        Me.optTop50 = New System.Windows.Forms.RadioButton
        Me.optTop25 = New System.Windows.Forms.RadioButton
        Me.optTop10 = New System.Windows.Forms.RadioButton
        Me.chkCat1 = New System.Windows.Forms.CheckBox
        Me.chkCat2 = New System.Windows.Forms.CheckBox
        Me.chkCat3 = New System.Windows.Forms.CheckBox
        Me.chkCat4 = New System.Windows.Forms.CheckBox
        Me.chkCat5 = New System.Windows.Forms.CheckBox
        Me.chkCat6 = New System.Windows.Forms.CheckBox
        Me.grpCategories = New System.Windows.Forms.GroupBox
        Me.dgProds = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn7 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cmdExecute = New System.Windows.Forms.Button
        Me.txtErrors = New System.Windows.Forms.TextBox
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.chkRemote = New System.Windows.Forms.CheckBox
        Me.lblConsume = New System.Windows.Forms.Label
        Me.txtConsume = New System.Windows.Forms.TextBox
        Me.lblTotalTime = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.grpTop.SuspendLayout()
        CType(Me.dgProds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTop
        '
        Me.grpTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.optTop100, Me.optTop50, Me.optTop25, Me.optTop10})
        Me.grpTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTop.Location = New System.Drawing.Point(16, 16)
        Me.grpTop.Name = "grpTop"
        Me.grpTop.Size = New System.Drawing.Size(128, 104)
        Me.grpTop.TabIndex = 0
        Me.grpTop.TabStop = False
        Me.grpTop.Text = "Number of Records"
        '
        'optTop100
        '
        Me.optTop100.Location = New System.Drawing.Point(16, 79)
        Me.optTop100.Name = "optTop100"
        Me.optTop100.Size = New System.Drawing.Size(75, 16)
        Me.optTop100.TabIndex = 3
        Me.optTop100.Text = "Top 100"
        '
        'optTop50
        '
        Me.optTop50.Location = New System.Drawing.Point(16, 58)
        Me.optTop50.Name = "optTop50"
        Me.optTop50.Size = New System.Drawing.Size(75, 16)
        Me.optTop50.TabIndex = 2
        Me.optTop50.Text = "Top 50"
        '
        'optTop25
        '
        Me.optTop25.Location = New System.Drawing.Point(16, 37)
        Me.optTop25.Name = "optTop25"
        Me.optTop25.Size = New System.Drawing.Size(75, 16)
        Me.optTop25.TabIndex = 1
        Me.optTop25.Text = "Top 25"
        '
        'optTop10
        '
        Me.optTop10.Checked = True
        Me.optTop10.Location = New System.Drawing.Point(16, 16)
        Me.optTop10.Name = "optTop10"
        Me.optTop10.Size = New System.Drawing.Size(75, 16)
        Me.optTop10.TabIndex = 0
        Me.optTop10.TabStop = True
        Me.optTop10.Text = "Top 10"
        '
        'chkCat1
        '
        Me.chkCat1.Checked = True
        Me.chkCat1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCat1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCat1.Location = New System.Drawing.Point(184, 32)
        Me.chkCat1.Name = "chkCat1"
        Me.chkCat1.Size = New System.Drawing.Size(112, 16)
        Me.chkCat1.TabIndex = 1
        Me.chkCat1.Text = "Amplifiers"
        '
        'chkCat2
        '
        Me.chkCat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCat2.Location = New System.Drawing.Point(184, 51)
        Me.chkCat2.Name = "chkCat2"
        Me.chkCat2.Size = New System.Drawing.Size(112, 16)
        Me.chkCat2.TabIndex = 2
        Me.chkCat2.Text = "DV Camcorders"
        '
        'chkCat3
        '
        Me.chkCat3.Checked = True
        Me.chkCat3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCat3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCat3.Location = New System.Drawing.Point(184, 70)
        Me.chkCat3.Name = "chkCat3"
        Me.chkCat3.Size = New System.Drawing.Size(112, 16)
        Me.chkCat3.TabIndex = 3
        Me.chkCat3.Text = "DVD Players"
        '
        'chkCat4
        '
        Me.chkCat4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCat4.Location = New System.Drawing.Point(184, 89)
        Me.chkCat4.Name = "chkCat4"
        Me.chkCat4.Size = New System.Drawing.Size(120, 16)
        Me.chkCat4.TabIndex = 4
        Me.chkCat4.Text = "Receivers (Home)"
        '
        'chkCat5
        '
        Me.chkCat5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCat5.Location = New System.Drawing.Point(184, 108)
        Me.chkCat5.Name = "chkCat5"
        Me.chkCat5.Size = New System.Drawing.Size(112, 16)
        Me.chkCat5.TabIndex = 5
        Me.chkCat5.Text = "Speakers (Floor)"
        '
        'chkCat6
        '
        Me.chkCat6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCat6.Location = New System.Drawing.Point(184, 127)
        Me.chkCat6.Name = "chkCat6"
        Me.chkCat6.Size = New System.Drawing.Size(112, 16)
        Me.chkCat6.TabIndex = 6
        Me.chkCat6.Text = "TV Sets"
        '
        'grpCategories
        '
        Me.grpCategories.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCategories.Location = New System.Drawing.Point(168, 16)
        Me.grpCategories.Name = "grpCategories"
        Me.grpCategories.Size = New System.Drawing.Size(144, 136)
        Me.grpCategories.TabIndex = 7
        Me.grpCategories.TabStop = False
        Me.grpCategories.Text = "Include Categories"
        '
        'dgProds
        '
        Me.dgProds.AllowSorting = False
        Me.dgProds.BackgroundColor = System.Drawing.Color.Silver
        Me.dgProds.CaptionText = "Selected Consumer Electronic Products Sorted by Descending Net Price"
        Me.dgProds.DataMember = ""
        Me.dgProds.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProds.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgProds.Location = New System.Drawing.Point(16, 200)
        Me.dgProds.Name = "dgProds"
        Me.dgProds.ReadOnly = True
        Me.dgProds.Size = New System.Drawing.Size(632, 216)
        Me.dgProds.TabIndex = 8
        Me.dgProds.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AllowSorting = False
        Me.DataGridTableStyle1.DataGrid = Me.dgProds
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4, Me.DataGridTextBoxColumn5, Me.DataGridTextBoxColumn6, Me.DataGridTextBoxColumn7})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "Products"
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "SKU"
        Me.DataGridTextBoxColumn1.MappingName = "SKU"
        Me.DataGridTextBoxColumn1.Width = 65
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Category"
        Me.DataGridTextBoxColumn2.MappingName = "Category"
        Me.DataGridTextBoxColumn2.Width = 90
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "Brand"
        Me.DataGridTextBoxColumn3.MappingName = "Brand"
        Me.DataGridTextBoxColumn3.Width = 50
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "Model"
        Me.DataGridTextBoxColumn4.MappingName = "Model"
        Me.DataGridTextBoxColumn4.Width = 90
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Description"
        Me.DataGridTextBoxColumn5.MappingName = "Description"
        Me.DataGridTextBoxColumn5.Width = 220
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DataGridTextBoxColumn6.Format = ""
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.HeaderText = "Net Price"
        Me.DataGridTextBoxColumn6.MappingName = "Net Price"
        Me.DataGridTextBoxColumn6.Width = 60
        '
        'DataGridTextBoxColumn7
        '
        Me.DataGridTextBoxColumn7.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DataGridTextBoxColumn7.Format = ""
        Me.DataGridTextBoxColumn7.FormatInfo = Nothing
        Me.DataGridTextBoxColumn7.HeaderText = "Quan."
        Me.DataGridTextBoxColumn7.MappingName = "Quan."
        Me.DataGridTextBoxColumn7.Width = 40
        '
        'cmdExecute
        '
        Me.cmdExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExecute.Location = New System.Drawing.Point(16, 128)
        Me.cmdExecute.Name = "cmdExecute"
        Me.cmdExecute.Size = New System.Drawing.Size(128, 24)
        Me.cmdExecute.TabIndex = 9
        Me.cmdExecute.Text = "Retrieve Data"
        '
        'txtErrors
        '
        Me.txtErrors.Location = New System.Drawing.Point(336, 24)
        Me.txtErrors.Multiline = True
        Me.txtErrors.Name = "txtErrors"
        Me.txtErrors.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErrors.Size = New System.Drawing.Size(312, 128)
        Me.txtErrors.TabIndex = 10
        Me.txtErrors.Text = ""
        Me.txtErrors.Visible = False
        '
        'txtHelp
        '
        Me.txtHelp.BackColor = System.Drawing.SystemColors.Control
        Me.txtHelp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHelp.ForeColor = System.Drawing.Color.Black
        Me.txtHelp.Location = New System.Drawing.Point(336, 24)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(312, 128)
        Me.txtHelp.TabIndex = 11
        Me.txtHelp.TabStop = False
        Me.txtHelp.Text = "Help Text"
        '
        'chkRemote
        '
        Me.chkRemote.Location = New System.Drawing.Point(16, 168)
        Me.chkRemote.Name = "chkRemote"
        Me.chkRemote.Size = New System.Drawing.Size(280, 16)
        Me.chkRemote.TabIndex = 12
        Me.chkRemote.Text = "Use Remote MiraLix Alpha XML Web Service"
        '
        'lblConsume
        '
        Me.lblConsume.Location = New System.Drawing.Point(328, 168)
        Me.lblConsume.Name = "lblConsume"
        Me.lblConsume.Size = New System.Drawing.Size(144, 16)
        Me.lblConsume.TabIndex = 13
        Me.lblConsume.Text = "Time to Consume Service:"
        '
        'txtConsume
        '
        Me.txtConsume.Location = New System.Drawing.Point(480, 164)
        Me.txtConsume.Name = "txtConsume"
        Me.txtConsume.ReadOnly = True
        Me.txtConsume.Size = New System.Drawing.Size(48, 20)
        Me.txtConsume.TabIndex = 14
        Me.txtConsume.Text = ""
        Me.txtConsume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalTime
        '
        Me.lblTotalTime.Location = New System.Drawing.Point(533, 168)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(64, 16)
        Me.lblTotalTime.TabIndex = 15
        Me.lblTotalTime.Text = "Total Time:"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(600, 163)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(48, 20)
        Me.txtTotal.TabIndex = 16
        Me.txtTotal.Text = ""
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmAlphaDist
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(664, 429)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtTotal, Me.lblTotalTime, Me.txtConsume, Me.lblConsume, Me.chkRemote, Me.txtHelp, Me.txtErrors, Me.cmdExecute, Me.dgProds, Me.grpTop, Me.chkCat1, Me.chkCat4, Me.chkCat2, Me.chkCat5, Me.chkCat6, Me.chkCat3, Me.grpCategories})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAlphaDist"
        Me.Text = "MiraLix Systems - SQL Server 2000 Stored Procedures as XML Web Services (SQLXML " & _
        "3.0)"
        Me.grpTop.ResumeLayout(False)
        CType(Me.dgProds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
