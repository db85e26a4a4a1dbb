' Loads a package file into the shared `pkg` field, shows its name, import and export tables in
' list controls, lets the user edit entries through combo boxes, and saves the result. Combo
' positions stand for table indices: name combos line up one-to-one with the name table, and
' object-reference combos list imports as -1, -2, ..., then 0 for none, then exports as 1, 2, ....
' After any edit, the Update routines rebuild the views from `pkg`. Import and export rows show
' names looked up by index, so name changes also refresh both tables.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports UPLib.PackageClasses

Partial Public Class Form1

	''' <summary>
	''' Stays Nothing until Open succeeds, so the buttons that need no selection check it first.
	''' </summary>
	Private pkg As Package

	''' <summary>
	''' Shows the selected name and its index in the edit box; with zero or several selections only
	''' the index label is reset.
	''' </summary>
	Private Sub lbNameTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbNameTable.SelectedIndexChanged
		If lbNameTable.SelectedItems.Count = 1 Then
			tbName.Text = lbNameTable.SelectedItem
			lbNameInd.Text = lbNameTable.SelectedIndex & ":"
		Else
			lbNameInd.Text = "---"
		End If
	End Sub

	Private Sub btnNameSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNameSet.Click
		If lbNameTable.SelectedItems.Count = 1 Then
			Dim ind As Integer
			ind = lbNameTable.SelectedIndex
			lbNameTable.Items(ind) = tbName.Text
			' The list position equals the name-table index, because UpdateNameTable adds names in
			' table order.
			pkg.NameTable.Item(ind).Name = tbName.Text
			' Import and export rows display names by index, so they are rebuilt to show the
			' renamed entry.
			UpdateImportTable()
			UpdateExportTable()
		End If
	End Sub

	Private Sub btnNameFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNameFind.Click
		If pkg Is Nothing Then Exit Sub
		Dim ni As Integer
		' Linear search that selects the first match; setting SelectedIndex raises the list's
		' change handler, which copies the name back into the edit box.
		For ni = 0 To pkg.NameTable.Count - 1
			If StrEq(pkg.NameTable.Item(ni).Name, tbName.Text) Then
				lbNameTable.SelectedIndex = ni
				Exit Sub
			End If
		Next
		MsgBox("Can't find " + tbName.Text + ".")
	End Sub

	Private Shared Function StrEq(ByVal str1 As String, ByVal str2 As String) As Boolean
		' Ordinal comparison ignoring case, so "Core" and "core" match without culture rules.
		Return String.Equals(str1, str2, StringComparison.OrdinalIgnoreCase)
	End Function

	Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
		If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
		Try
			' The new package replaces `pkg` only if the constructor returns; only then are the
			' three views rebuilt.
			pkg = New Package(OpenDlg.FileName)
		Catch ex As Exception
			' The package open before stays in place, with its edits.
			MsgBox(ex.Message)
			Exit Sub
		End Try
		UpdateNameTable()
		UpdateImportTable()
		UpdateExportTable()
	End Sub

	Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
		If pkg Is Nothing Then Exit Sub
		If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
		pkg.Save(SaveDlg.FileName)
	End Sub

#Region "Updaters"

	''' <summary>
	''' BeginUpdate and EndUpdate hold off redrawing while the list is cleared and refilled.
	''' </summary>
	Private Sub UpdateNameTable()
		lbNameTable.BeginUpdate()
		lbNameTable.Items.Clear()
		Dim nt As NameTableItem
		For Each nt In pkg.NameTable
			lbNameTable.Items.Add(nt.Name)
		Next
		lbNameTable.EndUpdate()
	End Sub

	Private Sub UpdateImportTable()
		lvImportTable.BeginUpdate()
		lvImportTable.Items.Clear()
		Dim imp As ImportTableItem
		Dim lvi As ListViewItem
		For Each imp In pkg.ImportTable
			lvi = lvImportTable.Items.Add(imp.ObjectNameStr)
			lvi.SubItems.Add(RemoveNone(imp.ClassNameStr))
			lvi.SubItems.Add(RemoveNone(imp.PackageStr))
			lvi.SubItems.Add(RemoveNone(imp.ClassPackageStr))
		Next
		lvImportTable.EndUpdate()
		' Each combo is refilled after the table so it reflects the latest names and references.
		Cmb_PutNames(cmbImpName, pkg)
		Cmb_PutNames(cmbImpClass, pkg)
		' From package version 50 the import's package is an object reference; below that, its
		' package name index is edited instead.
		If pkg.PackageVersion >= 50 Then
			Cmb_PutObjRefs(cmbImpPkg, pkg)
		Else
			Cmb_PutNames(cmbImpPkg, pkg)
		End If
		Cmb_PutNames(cmbImpClassPkg, pkg)
	End Sub

	Private Sub UpdateExportTable()
		lvExportTable.BeginUpdate()
		lvExportTable.Items.Clear()
		Dim exp As ExportTableItem
		Dim lvi As ListViewItem
		For Each exp In pkg.ExportTable
			lvi = lvExportTable.Items.Add(exp.ObjectNameStr)
			lvi.SubItems.Add(RemoveNone(exp.ClassNameStr))
			' Super and Package are object references, shown as short object names rather than raw
			' numbers.
			lvi.SubItems.Add(RemoveNone(pkg.GetShortObjectName(exp.Super)))
			lvi.SubItems.Add(RemoveNone(pkg.GetShortObjectName(exp.Package)))
			' The flags appear as hexadecimal; for example, -1 shows as 0xFFFFFFFF.
			lvi.SubItems.Add("0x" + Hex(CInt(exp.ObjectFlags)))
		Next
		lvExportTable.EndUpdate()
		Cmb_PutNames(cmbExpName, pkg)
		Cmb_PutObjRefs(cmbExpClass, pkg)
		Cmb_PutObjRefs(cmbExpSuper, pkg)
		Cmb_PutObjRefs(cmbExpPkg, pkg)
	End Sub

	Private Shared Function RemoveNone(ByVal str As String) As String
		' "None" is shown as a blank cell.
		If str = "None" Then
			Return ""
		Else
			Return str
		End If
	End Function

	Private Shared Sub Cmb_PutNames(ByVal cmb As ComboBox, ByVal pkg As Package)
		cmb.BeginUpdate()
		cmb.Items.Clear()
		Dim i As Integer
		For i = 0 To pkg.NameTable.Count - 1
			' Item text is prefixed with its index, and combo position i is name index i, so the
			' handlers use SelectedIndex directly as a name index.
			cmb.Items.Add(i & ": " & pkg.NameTable.Item(i).Name)
		Next
		cmb.EndUpdate()
	End Sub

	Private Shared Sub Cmb_PutObjRefs(ByVal cmb As ComboBox, ByVal pkg As Package)
		cmb.BeginUpdate()
		cmb.Items.Clear()
		Dim i As Integer
		For i = 0 To pkg.ImportTable.Count - 1
			' With 3 imports and 2 exports, the items are -1, -2, -3, 0, 1, 2, at positions 0 to
			' 5.
			cmb.Items.Add((-i - 1) & ": " & pkg.ImportTable.Item(i).ObjectNameStr)
		Next
		cmb.Items.Add("0: None")
		For i = 0 To pkg.ExportTable.Count - 1
			cmb.Items.Add((i + 1) & ": " & pkg.ExportTable.Item(i).ObjectNameStr)
		Next
		cmb.EndUpdate()
	End Sub

	Private Shared Function Cmb_GetSelectedObjRef(ByVal cmb As ComboBox, ByVal pkg As Package) As Integer
		Dim ind As Integer
		ind = cmb.SelectedIndex
		' No selection reads as reference 0, the same as picking "0: None".
		If ind = -1 Then
			Return 0
		ElseIf ind < pkg.ImportTable.Count Then
			' With 3 imports, position 1 gives -2.
			Return -ind - 1
		ElseIf ind = pkg.ImportTable.Count Then
			Return 0
		ElseIf ind > pkg.ImportTable.Count Then
			' With 3 imports, position 5 gives 5 - 3 = 2, the second export.
			Return ind - pkg.ImportTable.Count
		End If
		Return 0
	End Function

	''' <summary>
	''' This is the inverse of Cmb_GetSelectedObjRef. With 3 imports, reference -2 maps to position
	''' 1, 0 to position 3, and 2 to position 5.
	''' </summary>
	Private Shared Sub Cmb_SetSelectedObjRef(ByVal cmb As ComboBox, ByVal pkg As Package, ByVal objRef As Integer)
		Dim ind As Integer
		If objRef = 0 Then
			ind = pkg.ImportTable.Count
		ElseIf objRef < 0 Then
			ind = -objRef - 1
		ElseIf objRef > 0 Then
			ind = pkg.ImportTable.Count + objRef
		End If
		cmb.SelectedIndex = ind
	End Sub

#End Region

#Region "Import table"

	Private Sub lvImportTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvImportTable.SelectedIndexChanged
		If lvImportTable.SelectedItems.Count = 1 Then
			Dim ind As Integer
			' Row positions match import-table indices, because UpdateImportTable adds rows in
			' table order.
			ind = lvImportTable.SelectedIndices.Item(0)
			Dim imp As ImportTableItem
			imp = pkg.ImportTable.Item(ind)
			cmbImpName.SelectedIndex = imp.ObjectName
			cmbImpClass.SelectedIndex = imp.ClassName
			If pkg.PackageVersion >= 50 Then
				Cmb_SetSelectedObjRef(cmbImpPkg, pkg, imp.Package)
			Else
				cmbImpPkg.SelectedIndex = imp._PackageName
			End If
			cmbImpClassPkg.SelectedIndex = imp.ClassPackage
		End If
	End Sub

	Private Sub btnImpSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImpSet.Click
		If pkg Is Nothing Then Exit Sub
		If lvImportTable.SelectedItems.Count = 1 Then
			Dim ind As Integer
			ind = lvImportTable.SelectedIndices.Item(0)
			Dim imp As ImportTableItem
			imp = pkg.ImportTable.Item(ind)
			' Combo positions are written back as name indices; the package field is stored as a
			' reference or a name index, depending on the version.
			imp.ObjectName = cmbImpName.SelectedIndex
			imp.ClassName = cmbImpClass.SelectedIndex
			If pkg.PackageVersion >= 50 Then
				imp.Package = Cmb_GetSelectedObjRef(cmbImpPkg, pkg)
			Else
				imp._PackageName = cmbImpPkg.SelectedIndex
			End If
			imp.ClassPackage = cmbImpClassPkg.SelectedIndex
			' The row is deselected before the rebuild; the export table is refreshed too, because
			' its columns name imports.
			lvImportTable.SelectedItems.Item(0).Selected = False
		End If
		UpdateImportTable()
		UpdateExportTable()
	End Sub

	Private Sub btnNameAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNameAdd.Click
		If pkg Is Nothing Then Exit Sub
		Dim count As Integer
		count = pkg.NameTable.Count
		Dim ind As Integer
		' AddName returns the new index, which equals the old count for a new name; any other
		' value is the index where the name already exists.
		ind = pkg.AddName(tbName.Text)
		If ind = count Then
			MsgBox("Added " & tbName.Text & " at " & ind & ".")
			UpdateNameTable()
			UpdateImportTable()
			UpdateExportTable()
		Else
			MsgBox("Name " & tbName.Text & " already exists at " & ind & ".")
		End If
	End Sub

#End Region

#Region "Export table"
	Private Sub btnExpFlags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExpFlags.Click
		' Opens the flag selector with the current value as its start, and takes back the value it
		' returns.
		nuExpFlags.Value = My.Forms.FlagSelector.ShowSelector(FlagLists.ObjectFlags, CInt(nuExpFlags.Value), True)
	End Sub

	Private Sub lvExportTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvExportTable.SelectedIndexChanged
		If lvExportTable.SelectedItems.Count = 1 Then
			Dim ind As Integer
			ind = lvExportTable.SelectedIndices.Item(0)
			Dim exp As ExportTableItem
			exp = pkg.ExportTable.Item(ind)
			' Fills the editors from the export; the class, super and package references go
			' through the position mapping.
			cmbExpName.SelectedIndex = exp.ObjectName
			Cmb_SetSelectedObjRef(cmbExpClass, pkg, exp.ClassRef)
			Cmb_SetSelectedObjRef(cmbExpSuper, pkg, exp.Super)
			Cmb_SetSelectedObjRef(cmbExpPkg, pkg, exp.Package)
			nuExpFlags.Value = CInt(exp.ObjectFlags)
		End If
	End Sub

	Private Sub btnExpSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExpSet.Click
		If pkg Is Nothing Then Exit Sub
		If lvExportTable.SelectedItems.Count = 1 Then
			Dim ind As Integer
			ind = lvExportTable.SelectedIndices.Item(0)
			Dim exp As ExportTableItem
			exp = pkg.ExportTable.Item(ind)
			exp.ObjectName = cmbExpName.SelectedIndex
			exp.ClassRef = Cmb_GetSelectedObjRef(cmbExpClass, pkg)
			exp.Super = Cmb_GetSelectedObjRef(cmbExpSuper, pkg)
			exp.Package = Cmb_GetSelectedObjRef(cmbExpPkg, pkg)
			' The number box value is cast back to the flags enumeration.
			exp.ObjectFlags = CType(CInt(nuExpFlags.Value), EObjectFlags)
			lvExportTable.SelectedItems.Item(0).Selected = False
		End If
		UpdateImportTable()
		UpdateExportTable()
	End Sub

	Private Sub btnSaveData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveData.Click
		If lvExportTable.SelectedItems.Count <> 1 Then Exit Sub
		If SaveDataDlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
		' Writes the selected export's raw Data bytes to the chosen file.
		System.IO.File.WriteAllBytes(SaveDataDlg.FileName, pkg.ExportTable.Item(lvExportTable.SelectedIndices.Item(0)).Data.ToArray)
	End Sub

	Private Sub btnViewProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewProps.Click
		If lvExportTable.SelectedItems.Count <> 1 Then Exit Sub
		' Shows the selected export's properties as text in a message box.
		MsgBox(pkg.ExportTable.Item(lvExportTable.SelectedIndices.Item(0)).GetProperties.ToString(True, Nothing))
	End Sub

	Private Sub btnExpName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpName.Click
		If cmbExpName.SelectedIndex = -1 Then Exit Sub
		Dim oldName As String
		oldName = pkg.GetName(cmbExpName.SelectedIndex)
		Dim newName As String
		newName = InputBox("Name:", "Set export name", oldName)
		If newName = "" Then Exit Sub
		Dim ind As Integer
		' AddName returns the existing index for a known name, or appends a new one. Only the
		' combo selection changes, so the export itself is updated when Set is pressed.
		ind = pkg.AddName(newName)
		UpdateNameTable()
		Cmb_PutNames(cmbExpName, pkg)
		cmbExpName.SelectedIndex = ind
	End Sub

	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		If lvExportTable.SelectedItems.Count = 0 Then Exit Sub
		Dim ind As Integer
		Dim lvi As ListViewItem
		' List positions match export indices, so NullOut is called on the export behind each
		' selected row.
		For ind = 0 To lvExportTable.Items.Count - 1
			lvi = lvExportTable.Items(ind)
			If lvi.Selected Then
				pkg.ExportTable(ind).NullOut()
				lvi.Selected = False
			End If
		Next
		UpdateImportTable()
		UpdateExportTable()
	End Sub

	''' <summary>
	''' The reverse of Delete: every unselected export gets NullOut, and the selected ones are kept
	''' and deselected.
	''' </summary>
	Private Sub btnLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeave.Click
		If lvExportTable.SelectedItems.Count = 0 Then Exit Sub
		Dim ind As Integer
		Dim lvi As ListViewItem
		For ind = 0 To lvExportTable.Items.Count - 1
			lvi = lvExportTable.Items(ind)
			If lvi.Selected = False Then
				pkg.ExportTable(ind).NullOut()
			Else
				lvi.Selected = False
			End If
		Next
		UpdateImportTable()
		UpdateExportTable()
	End Sub

	Private Sub btnImpDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

#End Region

End Class
