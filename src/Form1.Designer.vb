<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.btnOpen = New System.Windows.Forms.Button()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.lbNameTable = New System.Windows.Forms.ListBox()
		Me.tbName = New System.Windows.Forms.TextBox()
		Me.btnNameSet = New System.Windows.Forms.Button()
		Me.btnNameFind = New System.Windows.Forms.Button()
		Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
		Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.lbNameInd = New System.Windows.Forms.Label()
		Me.btnNameAdd = New System.Windows.Forms.Button()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.btnImpSet = New System.Windows.Forms.Button()
		Me.cmbImpClassPkg = New System.Windows.Forms.ComboBox()
		Me.cmbImpClass = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cmbImpPkg = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.cmbImpName = New System.Windows.Forms.ComboBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lvImportTable = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.TabPage3 = New System.Windows.Forms.TabPage()
		Me.btnDelete = New System.Windows.Forms.Button()
		Me.btnExpName = New System.Windows.Forms.Button()
		Me.btnViewProps = New System.Windows.Forms.Button()
		Me.btnSaveData = New System.Windows.Forms.Button()
		Me.btnExpFlags = New System.Windows.Forms.Button()
		Me.nuExpFlags = New System.Windows.Forms.NumericUpDown()
		Me.btnExpSet = New System.Windows.Forms.Button()
		Me.cmbExpPkg = New System.Windows.Forms.ComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.cmbExpClass = New System.Windows.Forms.ComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.cmbExpSuper = New System.Windows.Forms.ComboBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.cmbExpName = New System.Windows.Forms.ComboBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.lvExportTable = New System.Windows.Forms.ListView()
		Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.SaveDataDlg = New System.Windows.Forms.SaveFileDialog()
		Me.btnLeave = New System.Windows.Forms.Button()
		Me.TabControl1.SuspendLayout
		Me.TabPage1.SuspendLayout
		Me.TabPage2.SuspendLayout
		Me.TabPage3.SuspendLayout
		CType(Me.nuExpFlags,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'btnOpen
		'
		Me.btnOpen.Location = New System.Drawing.Point(12, 12)
		Me.btnOpen.Name = "btnOpen"
		Me.btnOpen.Size = New System.Drawing.Size(75, 23)
		Me.btnOpen.TabIndex = 0
		Me.btnOpen.Text = "Open"
		Me.btnOpen.UseVisualStyleBackColor = true
		'
		'btnSave
		'
		Me.btnSave.Location = New System.Drawing.Point(93, 12)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(75, 23)
		Me.btnSave.TabIndex = 0
		Me.btnSave.Text = "Save"
		Me.btnSave.UseVisualStyleBackColor = true
		'
		'lbNameTable
		'
		Me.lbNameTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
			Or System.Windows.Forms.AnchorStyles.Left)  _
			Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.lbNameTable.FormattingEnabled = true
		Me.lbNameTable.IntegralHeight = false
		Me.lbNameTable.Location = New System.Drawing.Point(0, 2)
		Me.lbNameTable.Name = "lbNameTable"
		Me.lbNameTable.Size = New System.Drawing.Size(409, 372)
		Me.lbNameTable.TabIndex = 1
		'
		'tbName
		'
		Me.tbName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
			Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.tbName.Location = New System.Drawing.Point(53, 378)
		Me.tbName.Name = "tbName"
		Me.tbName.Size = New System.Drawing.Size(206, 20)
		Me.tbName.TabIndex = 2
		'
		'btnNameSet
		'
		Me.btnNameSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.btnNameSet.Location = New System.Drawing.Point(265, 376)
		Me.btnNameSet.Name = "btnNameSet"
		Me.btnNameSet.Size = New System.Drawing.Size(44, 23)
		Me.btnNameSet.TabIndex = 3
		Me.btnNameSet.Text = "Set"
		Me.btnNameSet.UseVisualStyleBackColor = true
		'
		'btnNameFind
		'
		Me.btnNameFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.btnNameFind.Location = New System.Drawing.Point(315, 376)
		Me.btnNameFind.Name = "btnNameFind"
		Me.btnNameFind.Size = New System.Drawing.Size(44, 23)
		Me.btnNameFind.TabIndex = 3
		Me.btnNameFind.Text = "Find"
		Me.btnNameFind.UseVisualStyleBackColor = true
		'
		'OpenDlg
		'
		Me.OpenDlg.Filter = "Unreal Engine packages|*.unr;*.ut2;*.un2;*.usa;*.utx;*.umx;*.uax;*.u;*.usm;*.usx;"& _ 
			"*.ukx;*.upx|All files|*.*"
		'
		'SaveDlg
		'
		Me.SaveDlg.Filter = "Unreal Engine packages|*.unr;*.ut2;*.un2;*.usa;*.utx;*.umx;*.uax;*.u;*.usm;*.usx;"& _ 
			"*.ukx;*.upx|All files|*.*"
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
			Or System.Windows.Forms.AnchorStyles.Left)  _
			Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Location = New System.Drawing.Point(12, 41)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(419, 441)
		Me.TabControl1.TabIndex = 4
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.lbNameInd)
		Me.TabPage1.Controls.Add(Me.btnNameAdd)
		Me.TabPage1.Controls.Add(Me.lbNameTable)
		Me.TabPage1.Controls.Add(Me.btnNameFind)
		Me.TabPage1.Controls.Add(Me.tbName)
		Me.TabPage1.Controls.Add(Me.btnNameSet)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(424, 415)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Name"
		Me.TabPage1.UseVisualStyleBackColor = true
		'
		'lbNameInd
		'
		Me.lbNameInd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.lbNameInd.AutoSize = true
		Me.lbNameInd.Location = New System.Drawing.Point(3, 381)
		Me.lbNameInd.Name = "lbNameInd"
		Me.lbNameInd.Size = New System.Drawing.Size(16, 13)
		Me.lbNameInd.TabIndex = 5
		Me.lbNameInd.Text = "---"
		'
		'btnNameAdd
		'
		Me.btnNameAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.btnNameAdd.Location = New System.Drawing.Point(365, 376)
		Me.btnNameAdd.Name = "btnNameAdd"
		Me.btnNameAdd.Size = New System.Drawing.Size(44, 23)
		Me.btnNameAdd.TabIndex = 4
		Me.btnNameAdd.Text = "Add"
		Me.btnNameAdd.UseVisualStyleBackColor = true
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.btnImpSet)
		Me.TabPage2.Controls.Add(Me.cmbImpClassPkg)
		Me.TabPage2.Controls.Add(Me.cmbImpClass)
		Me.TabPage2.Controls.Add(Me.Label4)
		Me.TabPage2.Controls.Add(Me.Label2)
		Me.TabPage2.Controls.Add(Me.cmbImpPkg)
		Me.TabPage2.Controls.Add(Me.Label3)
		Me.TabPage2.Controls.Add(Me.cmbImpName)
		Me.TabPage2.Controls.Add(Me.Label1)
		Me.TabPage2.Controls.Add(Me.lvImportTable)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(411, 415)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Import"
		Me.TabPage2.UseVisualStyleBackColor = true
		'
		'btnImpSet
		'
		Me.btnImpSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnImpSet.Location = New System.Drawing.Point(290, 370)
		Me.btnImpSet.Name = "btnImpSet"
		Me.btnImpSet.Size = New System.Drawing.Size(50, 23)
		Me.btnImpSet.TabIndex = 3
		Me.btnImpSet.Text = "Set"
		Me.btnImpSet.UseVisualStyleBackColor = true
		'
		'cmbImpClassPkg
		'
		Me.cmbImpClassPkg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbImpClassPkg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbImpClassPkg.FormattingEnabled = true
		Me.cmbImpClassPkg.Location = New System.Drawing.Point(77, 372)
		Me.cmbImpClassPkg.Name = "cmbImpClassPkg"
		Me.cmbImpClassPkg.Size = New System.Drawing.Size(195, 21)
		Me.cmbImpClassPkg.TabIndex = 2
		'
		'cmbImpClass
		'
		Me.cmbImpClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbImpClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbImpClass.FormattingEnabled = true
		Me.cmbImpClass.Location = New System.Drawing.Point(77, 318)
		Me.cmbImpClass.Name = "cmbImpClass"
		Me.cmbImpClass.Size = New System.Drawing.Size(195, 21)
		Me.cmbImpClass.TabIndex = 2
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = true
		Me.Label4.Location = New System.Drawing.Point(15, 375)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(56, 13)
		Me.Label4.TabIndex = 1
		Me.Label4.Text = "Class pkg:"
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = true
		Me.Label2.Location = New System.Drawing.Point(36, 321)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(35, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Class:"
		'
		'cmbImpPkg
		'
		Me.cmbImpPkg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbImpPkg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbImpPkg.FormattingEnabled = true
		Me.cmbImpPkg.Location = New System.Drawing.Point(77, 345)
		Me.cmbImpPkg.Name = "cmbImpPkg"
		Me.cmbImpPkg.Size = New System.Drawing.Size(195, 21)
		Me.cmbImpPkg.TabIndex = 2
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = true
		Me.Label3.Location = New System.Drawing.Point(18, 348)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(53, 13)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Package:"
		'
		'cmbImpName
		'
		Me.cmbImpName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbImpName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbImpName.FormattingEnabled = true
		Me.cmbImpName.Location = New System.Drawing.Point(77, 291)
		Me.cmbImpName.Name = "cmbImpName"
		Me.cmbImpName.Size = New System.Drawing.Size(195, 21)
		Me.cmbImpName.TabIndex = 2
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label1.AutoSize = true
		Me.Label1.Location = New System.Drawing.Point(33, 294)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(38, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Name:"
		'
		'lvImportTable
		'
		Me.lvImportTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
			Or System.Windows.Forms.AnchorStyles.Left)  _
			Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.lvImportTable.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
		Me.lvImportTable.FullRowSelect = true
		Me.lvImportTable.GridLines = true
		Me.lvImportTable.HideSelection = false
		Me.lvImportTable.Location = New System.Drawing.Point(0, 2)
		Me.lvImportTable.Name = "lvImportTable"
		Me.lvImportTable.Size = New System.Drawing.Size(396, 285)
		Me.lvImportTable.TabIndex = 0
		Me.lvImportTable.UseCompatibleStateImageBehavior = false
		Me.lvImportTable.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Name"
		Me.ColumnHeader1.Width = 78
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Class"
		Me.ColumnHeader2.Width = 73
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Package"
		Me.ColumnHeader3.Width = 77
		'
		'ColumnHeader4
		'
		Me.ColumnHeader4.Text = "Class pkg"
		Me.ColumnHeader4.Width = 82
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.btnLeave)
		Me.TabPage3.Controls.Add(Me.btnDelete)
		Me.TabPage3.Controls.Add(Me.btnExpName)
		Me.TabPage3.Controls.Add(Me.btnViewProps)
		Me.TabPage3.Controls.Add(Me.btnSaveData)
		Me.TabPage3.Controls.Add(Me.btnExpFlags)
		Me.TabPage3.Controls.Add(Me.nuExpFlags)
		Me.TabPage3.Controls.Add(Me.btnExpSet)
		Me.TabPage3.Controls.Add(Me.cmbExpPkg)
		Me.TabPage3.Controls.Add(Me.Label9)
		Me.TabPage3.Controls.Add(Me.cmbExpClass)
		Me.TabPage3.Controls.Add(Me.Label5)
		Me.TabPage3.Controls.Add(Me.Label6)
		Me.TabPage3.Controls.Add(Me.cmbExpSuper)
		Me.TabPage3.Controls.Add(Me.Label7)
		Me.TabPage3.Controls.Add(Me.cmbExpName)
		Me.TabPage3.Controls.Add(Me.Label8)
		Me.TabPage3.Controls.Add(Me.lvExportTable)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(411, 415)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Export"
		Me.TabPage3.UseVisualStyleBackColor = true
		'
		'btnDelete
		'
		Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnDelete.Location = New System.Drawing.Point(314, 330)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(75, 23)
		Me.btnDelete.TabIndex = 18
		Me.btnDelete.Text = "Delete"
		Me.btnDelete.UseVisualStyleBackColor = true
		'
		'btnExpName
		'
		Me.btnExpName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnExpName.Location = New System.Drawing.Point(278, 277)
		Me.btnExpName.Name = "btnExpName"
		Me.btnExpName.Size = New System.Drawing.Size(24, 23)
		Me.btnExpName.TabIndex = 17
		Me.btnExpName.Text = "..."
		Me.btnExpName.UseVisualStyleBackColor = true
		'
		'btnViewProps
		'
		Me.btnViewProps.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnViewProps.Location = New System.Drawing.Point(314, 303)
		Me.btnViewProps.Name = "btnViewProps"
		Me.btnViewProps.Size = New System.Drawing.Size(75, 23)
		Me.btnViewProps.TabIndex = 16
		Me.btnViewProps.Text = "View props"
		Me.btnViewProps.UseVisualStyleBackColor = true
		'
		'btnSaveData
		'
		Me.btnSaveData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnSaveData.Location = New System.Drawing.Point(314, 276)
		Me.btnSaveData.Name = "btnSaveData"
		Me.btnSaveData.Size = New System.Drawing.Size(75, 23)
		Me.btnSaveData.TabIndex = 15
		Me.btnSaveData.Text = "Save data"
		Me.btnSaveData.UseVisualStyleBackColor = true
		'
		'btnExpFlags
		'
		Me.btnExpFlags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnExpFlags.Location = New System.Drawing.Point(233, 384)
		Me.btnExpFlags.Name = "btnExpFlags"
		Me.btnExpFlags.Size = New System.Drawing.Size(39, 23)
		Me.btnExpFlags.TabIndex = 14
		Me.btnExpFlags.Text = "Edit"
		Me.btnExpFlags.UseVisualStyleBackColor = true
		'
		'nuExpFlags
		'
		Me.nuExpFlags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.nuExpFlags.Location = New System.Drawing.Point(77, 386)
		Me.nuExpFlags.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
		Me.nuExpFlags.Minimum = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
		Me.nuExpFlags.Name = "nuExpFlags"
		Me.nuExpFlags.Size = New System.Drawing.Size(150, 20)
		Me.nuExpFlags.TabIndex = 13
		'
		'btnExpSet
		'
		Me.btnExpSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.btnExpSet.Location = New System.Drawing.Point(314, 384)
		Me.btnExpSet.Name = "btnExpSet"
		Me.btnExpSet.Size = New System.Drawing.Size(50, 23)
		Me.btnExpSet.TabIndex = 12
		Me.btnExpSet.Text = "Set"
		Me.btnExpSet.UseVisualStyleBackColor = true
		'
		'cmbExpPkg
		'
		Me.cmbExpPkg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbExpPkg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbExpPkg.FormattingEnabled = true
		Me.cmbExpPkg.Location = New System.Drawing.Point(77, 359)
		Me.cmbExpPkg.Name = "cmbExpPkg"
		Me.cmbExpPkg.Size = New System.Drawing.Size(195, 21)
		Me.cmbExpPkg.TabIndex = 11
		'
		'Label9
		'
		Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = true
		Me.Label9.Location = New System.Drawing.Point(36, 389)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(35, 13)
		Me.Label9.TabIndex = 4
		Me.Label9.Text = "Flags:"
		'
		'cmbExpClass
		'
		Me.cmbExpClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbExpClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbExpClass.FormattingEnabled = true
		Me.cmbExpClass.Location = New System.Drawing.Point(77, 305)
		Me.cmbExpClass.Name = "cmbExpClass"
		Me.cmbExpClass.Size = New System.Drawing.Size(195, 21)
		Me.cmbExpClass.TabIndex = 10
		'
		'Label5
		'
		Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label5.AutoSize = true
		Me.Label5.Location = New System.Drawing.Point(18, 362)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(53, 13)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "Package:"
		'
		'Label6
		'
		Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label6.AutoSize = true
		Me.Label6.Location = New System.Drawing.Point(36, 308)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(35, 13)
		Me.Label6.TabIndex = 7
		Me.Label6.Text = "Class:"
		'
		'cmbExpSuper
		'
		Me.cmbExpSuper.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbExpSuper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbExpSuper.FormattingEnabled = true
		Me.cmbExpSuper.Location = New System.Drawing.Point(77, 332)
		Me.cmbExpSuper.Name = "cmbExpSuper"
		Me.cmbExpSuper.Size = New System.Drawing.Size(195, 21)
		Me.cmbExpSuper.TabIndex = 9
		'
		'Label7
		'
		Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label7.AutoSize = true
		Me.Label7.Location = New System.Drawing.Point(33, 335)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(38, 13)
		Me.Label7.TabIndex = 6
		Me.Label7.Text = "Super:"
		'
		'cmbExpName
		'
		Me.cmbExpName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cmbExpName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbExpName.FormattingEnabled = true
		Me.cmbExpName.Location = New System.Drawing.Point(77, 278)
		Me.cmbExpName.Name = "cmbExpName"
		Me.cmbExpName.Size = New System.Drawing.Size(195, 21)
		Me.cmbExpName.TabIndex = 8
		'
		'Label8
		'
		Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label8.AutoSize = true
		Me.Label8.Location = New System.Drawing.Point(33, 281)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(38, 13)
		Me.Label8.TabIndex = 5
		Me.Label8.Text = "Name:"
		'
		'lvExportTable
		'
		Me.lvExportTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
			Or System.Windows.Forms.AnchorStyles.Left)  _
			Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.lvExportTable.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
		Me.lvExportTable.FullRowSelect = true
		Me.lvExportTable.GridLines = true
		Me.lvExportTable.HideSelection = false
		Me.lvExportTable.Location = New System.Drawing.Point(0, 2)
		Me.lvExportTable.Name = "lvExportTable"
		Me.lvExportTable.Size = New System.Drawing.Size(411, 272)
		Me.lvExportTable.TabIndex = 1
		Me.lvExportTable.UseCompatibleStateImageBehavior = false
		Me.lvExportTable.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader5
		'
		Me.ColumnHeader5.Text = "Name"
		Me.ColumnHeader5.Width = 78
		'
		'ColumnHeader6
		'
		Me.ColumnHeader6.Text = "Class"
		Me.ColumnHeader6.Width = 73
		'
		'ColumnHeader7
		'
		Me.ColumnHeader7.Text = "Super"
		Me.ColumnHeader7.Width = 77
		'
		'ColumnHeader8
		'
		Me.ColumnHeader8.Text = "Package"
		Me.ColumnHeader8.Width = 82
		'
		'ColumnHeader9
		'
		Me.ColumnHeader9.Text = "Flags"
		Me.ColumnHeader9.Width = 75
		'
		'btnLeave
		'
		Me.btnLeave.Location = New System.Drawing.Point(314, 357)
		Me.btnLeave.Name = "btnLeave"
		Me.btnLeave.Size = New System.Drawing.Size(75, 23)
		Me.btnLeave.TabIndex = 19
		Me.btnLeave.Text = "Leave"
		Me.btnLeave.UseVisualStyleBackColor = true
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(443, 494)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.btnOpen)
		Me.Name = "Form1"
		Me.Text = "Tables editor"
		Me.TabControl1.ResumeLayout(false)
		Me.TabPage1.ResumeLayout(false)
		Me.TabPage1.PerformLayout
		Me.TabPage2.ResumeLayout(false)
		Me.TabPage2.PerformLayout
		Me.TabPage3.ResumeLayout(false)
		Me.TabPage3.PerformLayout
		CType(Me.nuExpFlags,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

	End Sub
	Friend WithEvents btnOpen As System.Windows.Forms.Button
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents lbNameTable As System.Windows.Forms.ListBox
	Friend WithEvents tbName As System.Windows.Forms.TextBox
	Friend WithEvents btnNameSet As System.Windows.Forms.Button
	Friend WithEvents btnNameFind As System.Windows.Forms.Button
	Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents btnNameAdd As System.Windows.Forms.Button
	Friend WithEvents lvImportTable As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents btnImpSet As System.Windows.Forms.Button
	Friend WithEvents cmbImpClassPkg As System.Windows.Forms.ComboBox
	Friend WithEvents cmbImpClass As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmbImpPkg As System.Windows.Forms.ComboBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents cmbImpName As System.Windows.Forms.ComboBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lbNameInd As System.Windows.Forms.Label
	Friend WithEvents lvExportTable As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
	Friend WithEvents btnExpSet As System.Windows.Forms.Button
	Friend WithEvents cmbExpPkg As System.Windows.Forms.ComboBox
	Friend WithEvents cmbExpClass As System.Windows.Forms.ComboBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents cmbExpSuper As System.Windows.Forms.ComboBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents cmbExpName As System.Windows.Forms.ComboBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents nuExpFlags As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents btnExpFlags As System.Windows.Forms.Button
	Friend WithEvents btnSaveData As System.Windows.Forms.Button
	Friend WithEvents SaveDataDlg As System.Windows.Forms.SaveFileDialog
	Friend WithEvents btnViewProps As System.Windows.Forms.Button
	Friend WithEvents btnExpName As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btnLeave As System.Windows.Forms.Button

End Class
