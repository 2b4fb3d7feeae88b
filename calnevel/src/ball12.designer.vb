<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ball12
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ball12))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataSet1 = New calnevel.DataSet1
        Me.Tbalances11BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tbalances11TableAdapter = New calnevel.DataSet1TableAdapters.tbalances11TableAdapter
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Name1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AcctidDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Type1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Accounttype1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BalanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Date1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UseridDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PasswordDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Bank1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Banksall1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.State1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Action = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Supported1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tbalances1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tbalances1TableAdapter = New calnevel.DataSet1TableAdapters.tbalances1TableAdapter
        Me.Accounttype1TableAdapter = New calnevel.DataSet1TableAdapters.accounttype1TableAdapter
        Me.Banksall1TableAdapter = New calnevel.DataSet1TableAdapters.banksall1TableAdapter
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tbalances11BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Accounttype1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Banksall1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tbalances1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 286)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Add all your accounts and click next."
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(843, 274)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 25)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Next"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkOrange
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(1, -19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(968, 70)
        Me.Panel1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 324)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(815, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Valid userID, password and state are required for automatic import only. Account " & _
            "ID must match the account number."
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Tbalances11BindingSource
        '
        Me.Tbalances11BindingSource.DataMember = "tbalances11"
        Me.Tbalances11BindingSource.DataSource = Me.DataSet1
        '
        'Tbalances11TableAdapter
        '
        Me.Tbalances11TableAdapter.ClearBeforeFill = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Name1DataGridViewTextBoxColumn, Me.AcctidDataGridViewTextBoxColumn, Me.Type1DataGridViewTextBoxColumn, Me.BalanceDataGridViewTextBoxColumn, Me.Date1DataGridViewTextBoxColumn, Me.UseridDataGridViewTextBoxColumn, Me.PasswordDataGridViewTextBoxColumn, Me.Bank1DataGridViewTextBoxColumn, Me.State1DataGridViewTextBoxColumn, Me.Action, Me.Supported1DataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.Tbalances1BindingSource
        Me.DataGridView1.Location = New System.Drawing.Point(12, 68)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(946, 200)
        Me.DataGridView1.TabIndex = 17
        '
        'Name1DataGridViewTextBoxColumn
        '
        Me.Name1DataGridViewTextBoxColumn.DataPropertyName = "name1"
        Me.Name1DataGridViewTextBoxColumn.HeaderText = "Account Name *"
        Me.Name1DataGridViewTextBoxColumn.Name = "Name1DataGridViewTextBoxColumn"
        '
        'AcctidDataGridViewTextBoxColumn
        '
        Me.AcctidDataGridViewTextBoxColumn.DataPropertyName = "acctid"
        Me.AcctidDataGridViewTextBoxColumn.HeaderText = "Account Number *"
        Me.AcctidDataGridViewTextBoxColumn.Name = "AcctidDataGridViewTextBoxColumn"
        '
        'Type1DataGridViewTextBoxColumn
        '
        Me.Type1DataGridViewTextBoxColumn.DataPropertyName = "type1"
        Me.Type1DataGridViewTextBoxColumn.DataSource = Me.Accounttype1BindingSource
        Me.Type1DataGridViewTextBoxColumn.DisplayMember = "type1"
        Me.Type1DataGridViewTextBoxColumn.HeaderText = "Account Type *"
        Me.Type1DataGridViewTextBoxColumn.Name = "Type1DataGridViewTextBoxColumn"
        Me.Type1DataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Type1DataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Type1DataGridViewTextBoxColumn.ValueMember = "type1"
        '
        'Accounttype1BindingSource
        '
        Me.Accounttype1BindingSource.DataMember = "accounttype1"
        Me.Accounttype1BindingSource.DataSource = Me.DataSet1
        '
        'BalanceDataGridViewTextBoxColumn
        '
        Me.BalanceDataGridViewTextBoxColumn.DataPropertyName = "balance"
        Me.BalanceDataGridViewTextBoxColumn.HeaderText = "Account Balance"
        Me.BalanceDataGridViewTextBoxColumn.Name = "BalanceDataGridViewTextBoxColumn"
        '
        'Date1DataGridViewTextBoxColumn
        '
        Me.Date1DataGridViewTextBoxColumn.DataPropertyName = "date1"
        Me.Date1DataGridViewTextBoxColumn.HeaderText = "Date Updated"
        Me.Date1DataGridViewTextBoxColumn.Name = "Date1DataGridViewTextBoxColumn"
        Me.Date1DataGridViewTextBoxColumn.ReadOnly = True
        '
        'UseridDataGridViewTextBoxColumn
        '
        Me.UseridDataGridViewTextBoxColumn.DataPropertyName = "userid"
        Me.UseridDataGridViewTextBoxColumn.HeaderText = "UserID"
        Me.UseridDataGridViewTextBoxColumn.Name = "UseridDataGridViewTextBoxColumn"
        '
        'PasswordDataGridViewTextBoxColumn
        '
        Me.PasswordDataGridViewTextBoxColumn.DataPropertyName = "password"
        Me.PasswordDataGridViewTextBoxColumn.HeaderText = "Password"
        Me.PasswordDataGridViewTextBoxColumn.Name = "PasswordDataGridViewTextBoxColumn"
        '
        'Bank1DataGridViewTextBoxColumn
        '
        Me.Bank1DataGridViewTextBoxColumn.DataPropertyName = "bank1"
        Me.Bank1DataGridViewTextBoxColumn.DataSource = Me.Banksall1BindingSource
        Me.Bank1DataGridViewTextBoxColumn.DisplayMember = "banks1"
        Me.Bank1DataGridViewTextBoxColumn.HeaderText = "Bank *"
        Me.Bank1DataGridViewTextBoxColumn.Name = "Bank1DataGridViewTextBoxColumn"
        Me.Bank1DataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Bank1DataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Bank1DataGridViewTextBoxColumn.ValueMember = "banks1"
        '
        'Banksall1BindingSource
        '
        Me.Banksall1BindingSource.DataMember = "banksall1"
        Me.Banksall1BindingSource.DataSource = Me.DataSet1
        '
        'State1DataGridViewTextBoxColumn
        '
        Me.State1DataGridViewTextBoxColumn.DataPropertyName = "state1"
        Me.State1DataGridViewTextBoxColumn.HeaderText = "State (2 letters only) *"
        Me.State1DataGridViewTextBoxColumn.Name = "State1DataGridViewTextBoxColumn"
        '
        'Action
        '
        Me.Action.HeaderText = "Action"
        Me.Action.Name = "Action"
        Me.Action.Text = "Delete"
        Me.Action.UseColumnTextForButtonValue = True
        '
        'Supported1DataGridViewTextBoxColumn
        '
        Me.Supported1DataGridViewTextBoxColumn.DataPropertyName = "supported1"
        Me.Supported1DataGridViewTextBoxColumn.HeaderText = "Supports auto import"
        Me.Supported1DataGridViewTextBoxColumn.Name = "Supported1DataGridViewTextBoxColumn"
        Me.Supported1DataGridViewTextBoxColumn.ReadOnly = True
        '
        'Tbalances1BindingSource
        '
        Me.Tbalances1BindingSource.DataMember = "tbalances1"
        Me.Tbalances1BindingSource.DataSource = Me.DataSet1
        '
        'Tbalances1TableAdapter
        '
        Me.Tbalances1TableAdapter.ClearBeforeFill = True
        '
        'Accounttype1TableAdapter
        '
        Me.Accounttype1TableAdapter.ClearBeforeFill = True
        '
        'Banksall1TableAdapter
        '
        Me.Banksall1TableAdapter.ClearBeforeFill = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "* denotes required fields."
        '
        'ball12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(971, 364)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ball12"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add all your financial accounts"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tbalances11BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Accounttype1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Banksall1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tbalances1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataSet1 As calnevel.DataSet1
    Friend WithEvents Tbalances11BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Tbalances11TableAdapter As calnevel.DataSet1TableAdapters.tbalances11TableAdapter
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Tbalances1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Tbalances1TableAdapter As calnevel.DataSet1TableAdapters.tbalances1TableAdapter
    Friend WithEvents Accounttype1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Accounttype1TableAdapter As calnevel.DataSet1TableAdapters.accounttype1TableAdapter
    Friend WithEvents Banksall1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Banksall1TableAdapter As calnevel.DataSet1TableAdapters.banksall1TableAdapter
    Friend WithEvents Name1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AcctidDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Type1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Date1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UseridDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PasswordDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bank1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents State1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Action As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Supported1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
