<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmgrid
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
    Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.GridTabControl = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.btnUpdateChecksum = New System.Windows.Forms.Button()
    Me.cmdsendsyssanity = New System.Windows.Forms.Button()
    Me.cmdwriteselectedbroadcast = New System.Windows.Forms.Button()
    Me.cmdhidegrid = New System.Windows.Forms.Button()
    Me.cmdwriteeeprom = New System.Windows.Forms.Button()
    Me.cmdwritecustomerval = New System.Windows.Forms.Button()
    Me.cmdimportcustomer = New System.Windows.Forms.Button()
    Me.cmdexportCustomer = New System.Windows.Forms.Button()
    Me.cmdReadsingleCustomerReg = New System.Windows.Forms.Button()
    Me.cmdreadallcustomer = New System.Windows.Forms.Button()
    Me.grdcustomer = New System.Windows.Forms.DataGridView()
    Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.cmdfactoryreset = New System.Windows.Forms.Button()
    Me.cmdfactoryunlock = New System.Windows.Forms.Button()
    Me.cmdwritefactorybroadcast = New System.Windows.Forms.Button()
    Me.cmdFacHide = New System.Windows.Forms.Button()
    Me.cmdwritefactoryselected = New System.Windows.Forms.Button()
    Me.cmdsaveEprom = New System.Windows.Forms.Button()
    Me.cmdimportfactory = New System.Windows.Forms.Button()
    Me.cmdexportfactory = New System.Windows.Forms.Button()
    Me.cmdreadselvalueFactory = New System.Windows.Forms.Button()
    Me.cmdreadallfactory = New System.Windows.Forms.Button()
    Me.grdfactory = New System.Windows.Forms.DataGridView()
    Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.GridTabControl.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    CType(Me.grdcustomer, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage2.SuspendLayout()
    CType(Me.grdfactory, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GridTabControl
    '
    Me.GridTabControl.Controls.Add(Me.TabPage1)
    Me.GridTabControl.Location = New System.Drawing.Point(6, 2)
    Me.GridTabControl.Name = "GridTabControl"
    Me.GridTabControl.SelectedIndex = 0
    Me.GridTabControl.Size = New System.Drawing.Size(886, 517)
    Me.GridTabControl.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.GridTabControl.TabIndex = 0
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.btnUpdateChecksum)
    Me.TabPage1.Controls.Add(Me.cmdsendsyssanity)
    Me.TabPage1.Controls.Add(Me.cmdwriteselectedbroadcast)
    Me.TabPage1.Controls.Add(Me.cmdhidegrid)
    Me.TabPage1.Controls.Add(Me.cmdwriteeeprom)
    Me.TabPage1.Controls.Add(Me.cmdwritecustomerval)
    Me.TabPage1.Controls.Add(Me.cmdimportcustomer)
    Me.TabPage1.Controls.Add(Me.cmdexportCustomer)
    Me.TabPage1.Controls.Add(Me.cmdReadsingleCustomerReg)
    Me.TabPage1.Controls.Add(Me.cmdreadallcustomer)
    Me.TabPage1.Controls.Add(Me.grdcustomer)
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(878, 491)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Customer"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'btnUpdateChecksum
    '
    Me.btnUpdateChecksum.Location = New System.Drawing.Point(700, 351)
    Me.btnUpdateChecksum.Name = "btnUpdateChecksum"
    Me.btnUpdateChecksum.Size = New System.Drawing.Size(120, 35)
    Me.btnUpdateChecksum.TabIndex = 13
    Me.btnUpdateChecksum.Text = "Update Checksum"
    Me.btnUpdateChecksum.UseVisualStyleBackColor = True
    '
    'cmdsendsyssanity
    '
    Me.cmdsendsyssanity.Location = New System.Drawing.Point(700, 180)
    Me.cmdsendsyssanity.Name = "cmdsendsyssanity"
    Me.cmdsendsyssanity.Size = New System.Drawing.Size(120, 35)
    Me.cmdsendsyssanity.TabIndex = 12
    Me.cmdsendsyssanity.Text = "Customer Reset"
    Me.cmdsendsyssanity.UseVisualStyleBackColor = True
    Me.cmdsendsyssanity.Visible = False
    '
    'cmdwriteselectedbroadcast
    '
    Me.cmdwriteselectedbroadcast.Location = New System.Drawing.Point(700, 135)
    Me.cmdwriteselectedbroadcast.Name = "cmdwriteselectedbroadcast"
    Me.cmdwriteselectedbroadcast.Size = New System.Drawing.Size(120, 35)
    Me.cmdwriteselectedbroadcast.TabIndex = 11
    Me.cmdwriteselectedbroadcast.Text = "Write Selected Broadcast"
    Me.cmdwriteselectedbroadcast.UseVisualStyleBackColor = True
    '
    'cmdhidegrid
    '
    Me.cmdhidegrid.Location = New System.Drawing.Point(700, 451)
    Me.cmdhidegrid.Name = "cmdhidegrid"
    Me.cmdhidegrid.Size = New System.Drawing.Size(120, 35)
    Me.cmdhidegrid.TabIndex = 10
    Me.cmdhidegrid.Text = "Hide"
    Me.cmdhidegrid.UseVisualStyleBackColor = True
    '
    'cmdwriteeeprom
    '
    Me.cmdwriteeeprom.Location = New System.Drawing.Point(700, 310)
    Me.cmdwriteeeprom.Name = "cmdwriteeeprom"
    Me.cmdwriteeeprom.Size = New System.Drawing.Size(120, 35)
    Me.cmdwriteeeprom.TabIndex = 9
    Me.cmdwriteeeprom.Text = "Save all to EEPROM"
    Me.cmdwriteeeprom.UseVisualStyleBackColor = True
    '
    'cmdwritecustomerval
    '
    Me.cmdwritecustomerval.Location = New System.Drawing.Point(700, 95)
    Me.cmdwritecustomerval.Name = "cmdwritecustomerval"
    Me.cmdwritecustomerval.Size = New System.Drawing.Size(120, 35)
    Me.cmdwritecustomerval.TabIndex = 8
    Me.cmdwritecustomerval.Text = "Write Selected Value"
    Me.cmdwritecustomerval.UseVisualStyleBackColor = True
    '
    'cmdimportcustomer
    '
    Me.cmdimportcustomer.Location = New System.Drawing.Point(700, 225)
    Me.cmdimportcustomer.Name = "cmdimportcustomer"
    Me.cmdimportcustomer.Size = New System.Drawing.Size(120, 35)
    Me.cmdimportcustomer.TabIndex = 7
    Me.cmdimportcustomer.Text = "Import"
    Me.cmdimportcustomer.UseVisualStyleBackColor = True
    '
    'cmdexportCustomer
    '
    Me.cmdexportCustomer.Location = New System.Drawing.Point(700, 265)
    Me.cmdexportCustomer.Name = "cmdexportCustomer"
    Me.cmdexportCustomer.Size = New System.Drawing.Size(120, 35)
    Me.cmdexportCustomer.TabIndex = 6
    Me.cmdexportCustomer.Text = "Export"
    Me.cmdexportCustomer.UseVisualStyleBackColor = True
    '
    'cmdReadsingleCustomerReg
    '
    Me.cmdReadsingleCustomerReg.Location = New System.Drawing.Point(700, 45)
    Me.cmdReadsingleCustomerReg.Name = "cmdReadsingleCustomerReg"
    Me.cmdReadsingleCustomerReg.Size = New System.Drawing.Size(120, 35)
    Me.cmdReadsingleCustomerReg.TabIndex = 5
    Me.cmdReadsingleCustomerReg.Text = "Read Selected Value"
    Me.cmdReadsingleCustomerReg.UseVisualStyleBackColor = True
    '
    'cmdreadallcustomer
    '
    Me.cmdreadallcustomer.Location = New System.Drawing.Point(700, 5)
    Me.cmdreadallcustomer.Name = "cmdreadallcustomer"
    Me.cmdreadallcustomer.Size = New System.Drawing.Size(120, 35)
    Me.cmdreadallcustomer.TabIndex = 2
    Me.cmdreadallcustomer.Text = "Read All"
    Me.cmdreadallcustomer.UseVisualStyleBackColor = True
    '
    'grdcustomer
    '
    Me.grdcustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdcustomer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
    Me.grdcustomer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdcustomer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
    DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.grdcustomer.DefaultCellStyle = DataGridViewCellStyle10
    Me.grdcustomer.Location = New System.Drawing.Point(8, 3)
    Me.grdcustomer.Name = "grdcustomer"
    DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdcustomer.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
    Me.grdcustomer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.grdcustomer.Size = New System.Drawing.Size(590, 485)
    Me.grdcustomer.TabIndex = 1
    '
    'DataGridViewTextBoxColumn2
    '
    Me.DataGridViewTextBoxColumn2.HeaderText = "Address"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    Me.DataGridViewTextBoxColumn2.ReadOnly = True
    Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.DataGridViewTextBoxColumn2.Width = 50
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.HeaderText = "Description"
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    Me.DataGridViewTextBoxColumn3.ReadOnly = True
    Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.DataGridViewTextBoxColumn3.Width = 200
    '
    'DataGridViewTextBoxColumn4
    '
    Me.DataGridViewTextBoxColumn4.HeaderText = "RW"
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    Me.DataGridViewTextBoxColumn4.ReadOnly = True
    Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.DataGridViewTextBoxColumn4.Width = 50
    '
    'DataGridViewTextBoxColumn5
    '
    Me.DataGridViewTextBoxColumn5.HeaderText = "Bytes"
    Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
    Me.DataGridViewTextBoxColumn5.ReadOnly = True
    Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.DataGridViewTextBoxColumn5.Width = 50
    '
    'DataGridViewTextBoxColumn6
    '
    Me.DataGridViewTextBoxColumn6.HeaderText = "EEPROM"
    Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
    Me.DataGridViewTextBoxColumn6.ReadOnly = True
    Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.DataGridViewTextBoxColumn6.Width = 60
    '
    'DataGridViewTextBoxColumn7
    '
    Me.DataGridViewTextBoxColumn7.HeaderText = "Value (Hex)"
    Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
    Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.DataGridViewTextBoxColumn7.Width = 120
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.cmdfactoryreset)
    Me.TabPage2.Controls.Add(Me.cmdfactoryunlock)
    Me.TabPage2.Controls.Add(Me.cmdwritefactorybroadcast)
    Me.TabPage2.Controls.Add(Me.cmdFacHide)
    Me.TabPage2.Controls.Add(Me.cmdwritefactoryselected)
    Me.TabPage2.Controls.Add(Me.cmdsaveEprom)
    Me.TabPage2.Controls.Add(Me.cmdimportfactory)
    Me.TabPage2.Controls.Add(Me.cmdexportfactory)
    Me.TabPage2.Controls.Add(Me.cmdreadselvalueFactory)
    Me.TabPage2.Controls.Add(Me.cmdreadallfactory)
    Me.TabPage2.Controls.Add(Me.grdfactory)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(878, 491)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Factory"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'cmdfactoryreset
    '
    Me.cmdfactoryreset.Location = New System.Drawing.Point(700, 220)
    Me.cmdfactoryreset.Name = "cmdfactoryreset"
    Me.cmdfactoryreset.Size = New System.Drawing.Size(120, 35)
    Me.cmdfactoryreset.TabIndex = 14
    Me.cmdfactoryreset.Text = "Factory Reset"
    Me.cmdfactoryreset.UseVisualStyleBackColor = True
    '
    'cmdfactoryunlock
    '
    Me.cmdfactoryunlock.Location = New System.Drawing.Point(700, 5)
    Me.cmdfactoryunlock.Name = "cmdfactoryunlock"
    Me.cmdfactoryunlock.Size = New System.Drawing.Size(120, 35)
    Me.cmdfactoryunlock.TabIndex = 13
    Me.cmdfactoryunlock.Text = "Unlock"
    Me.cmdfactoryunlock.UseVisualStyleBackColor = True
    '
    'cmdwritefactorybroadcast
    '
    Me.cmdwritefactorybroadcast.Location = New System.Drawing.Point(700, 175)
    Me.cmdwritefactorybroadcast.Name = "cmdwritefactorybroadcast"
    Me.cmdwritefactorybroadcast.Size = New System.Drawing.Size(120, 35)
    Me.cmdwritefactorybroadcast.TabIndex = 12
    Me.cmdwritefactorybroadcast.Text = "Write Selected Broadcast"
    Me.cmdwritefactorybroadcast.UseVisualStyleBackColor = True
    '
    'cmdFacHide
    '
    Me.cmdFacHide.Location = New System.Drawing.Point(700, 450)
    Me.cmdFacHide.Name = "cmdFacHide"
    Me.cmdFacHide.Size = New System.Drawing.Size(120, 35)
    Me.cmdFacHide.TabIndex = 11
    Me.cmdFacHide.Text = "Hide"
    Me.cmdFacHide.UseVisualStyleBackColor = True
    '
    'cmdwritefactoryselected
    '
    Me.cmdwritefactoryselected.Location = New System.Drawing.Point(700, 135)
    Me.cmdwritefactoryselected.Name = "cmdwritefactoryselected"
    Me.cmdwritefactoryselected.Size = New System.Drawing.Size(120, 35)
    Me.cmdwritefactoryselected.TabIndex = 10
    Me.cmdwritefactoryselected.Text = "Write Selected Value"
    Me.cmdwritefactoryselected.UseVisualStyleBackColor = True
    '
    'cmdsaveEprom
    '
    Me.cmdsaveEprom.Location = New System.Drawing.Point(700, 350)
    Me.cmdsaveEprom.Name = "cmdsaveEprom"
    Me.cmdsaveEprom.Size = New System.Drawing.Size(120, 35)
    Me.cmdsaveEprom.TabIndex = 9
    Me.cmdsaveEprom.Text = "Save Factory to EEPROM"
    Me.cmdsaveEprom.UseVisualStyleBackColor = True
    '
    'cmdimportfactory
    '
    Me.cmdimportfactory.Location = New System.Drawing.Point(700, 265)
    Me.cmdimportfactory.Name = "cmdimportfactory"
    Me.cmdimportfactory.Size = New System.Drawing.Size(120, 35)
    Me.cmdimportfactory.TabIndex = 8
    Me.cmdimportfactory.Text = "Import"
    Me.cmdimportfactory.UseVisualStyleBackColor = True
    '
    'cmdexportfactory
    '
    Me.cmdexportfactory.Location = New System.Drawing.Point(700, 305)
    Me.cmdexportfactory.Name = "cmdexportfactory"
    Me.cmdexportfactory.Size = New System.Drawing.Size(120, 35)
    Me.cmdexportfactory.TabIndex = 7
    Me.cmdexportfactory.Text = "Export"
    Me.cmdexportfactory.UseVisualStyleBackColor = True
    '
    'cmdreadselvalueFactory
    '
    Me.cmdreadselvalueFactory.Location = New System.Drawing.Point(700, 90)
    Me.cmdreadselvalueFactory.Name = "cmdreadselvalueFactory"
    Me.cmdreadselvalueFactory.Size = New System.Drawing.Size(120, 35)
    Me.cmdreadselvalueFactory.TabIndex = 6
    Me.cmdreadselvalueFactory.Text = "Read Selected Value"
    Me.cmdreadselvalueFactory.UseVisualStyleBackColor = True
    '
    'cmdreadallfactory
    '
    Me.cmdreadallfactory.Location = New System.Drawing.Point(700, 50)
    Me.cmdreadallfactory.Name = "cmdreadallfactory"
    Me.cmdreadallfactory.Size = New System.Drawing.Size(120, 35)
    Me.cmdreadallfactory.TabIndex = 2
    Me.cmdreadallfactory.Text = "Read All"
    Me.cmdreadallfactory.UseVisualStyleBackColor = True
    '
    'grdfactory
    '
    Me.grdfactory.AllowUserToAddRows = False
    Me.grdfactory.AllowUserToDeleteRows = False
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdfactory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.grdfactory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdfactory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.grdfactory.DefaultCellStyle = DataGridViewCellStyle2
    Me.grdfactory.Location = New System.Drawing.Point(8, 3)
    Me.grdfactory.Name = "grdfactory"
    Me.grdfactory.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdfactory.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
    Me.grdfactory.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.grdfactory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.grdfactory.Size = New System.Drawing.Size(590, 485)
    Me.grdfactory.TabIndex = 1
    '
    'Column6
    '
    Me.Column6.HeaderText = "Address"
    Me.Column6.Name = "Column6"
    Me.Column6.ReadOnly = True
    Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.Column6.Width = 50
    '
    'Column7
    '
    Me.Column7.HeaderText = "Description"
    Me.Column7.Name = "Column7"
    Me.Column7.ReadOnly = True
    Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.Column7.Width = 200
    '
    'Column8
    '
    Me.Column8.HeaderText = "RW"
    Me.Column8.Name = "Column8"
    Me.Column8.ReadOnly = True
    Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.Column8.Width = 50
    '
    'Column9
    '
    Me.Column9.HeaderText = "Bytes"
    Me.Column9.Name = "Column9"
    Me.Column9.ReadOnly = True
    Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.Column9.Width = 50
    '
    'Column10
    '
    Me.Column10.HeaderText = "EPROM"
    Me.Column10.Name = "Column10"
    Me.Column10.ReadOnly = True
    Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.Column10.Width = 60
    '
    'Column11
    '
    Me.Column11.HeaderText = "Value (Hex)"
    Me.Column11.Name = "Column11"
    Me.Column11.Width = 120
    '
    'frmgrid
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(898, 524)
    Me.Controls.Add(Me.GridTabControl)
    Me.Name = "frmgrid"
    Me.Text = "CalteZa bq76PL455A-Q1 Eval Board GUI"
    Me.GridTabControl.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    CType(Me.grdcustomer, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage2.ResumeLayout(False)
    CType(Me.grdfactory, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GridTabControl As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents grdcustomer As System.Windows.Forms.DataGridView
  Friend WithEvents cmdreadallcustomer As System.Windows.Forms.Button
  Friend WithEvents cmdReadsingleCustomerReg As System.Windows.Forms.Button
  Friend WithEvents cmdexportCustomer As System.Windows.Forms.Button
  Friend WithEvents cmdimportcustomer As System.Windows.Forms.Button
  Friend WithEvents cmdwritecustomerval As System.Windows.Forms.Button
  Friend WithEvents cmdwriteeeprom As System.Windows.Forms.Button
  Friend WithEvents cmdhidegrid As System.Windows.Forms.Button
  Friend WithEvents grdfactory As System.Windows.Forms.DataGridView
  Friend WithEvents cmdreadallfactory As System.Windows.Forms.Button
  Friend WithEvents cmdreadselvalueFactory As System.Windows.Forms.Button
  Friend WithEvents cmdexportfactory As System.Windows.Forms.Button
  Friend WithEvents cmdimportfactory As System.Windows.Forms.Button
  Friend WithEvents cmdsaveEprom As System.Windows.Forms.Button
  Friend WithEvents cmdwritefactoryselected As System.Windows.Forms.Button
  Friend WithEvents cmdFacHide As System.Windows.Forms.Button
  Friend WithEvents cmdwriteselectedbroadcast As System.Windows.Forms.Button
  Friend WithEvents cmdwritefactorybroadcast As System.Windows.Forms.Button
  Friend WithEvents cmdfactoryunlock As System.Windows.Forms.Button
  Friend WithEvents cmdsendsyssanity As System.Windows.Forms.Button
  Friend WithEvents cmdfactoryreset As System.Windows.Forms.Button
  Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents btnUpdateChecksum As System.Windows.Forms.Button
End Class
