Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job, driving Form1's controls on a package opened from data/.
''' </summary>
Public Class Form1Tests
	Implements IDisposable

	''' <summary>
	''' xUnit builds a new instance of the class for each test, so every test gets its own Form1,
	''' shown here and disposed after; tests run one at a time because they share
	''' Application.OpenForms and the cursor.
	''' </summary>
	Private ReadOnly f As New Form1

	Public Sub New()
		' Showing the form creates its controls; a control's Visible stays False while its form is
		' hidden, so StartShowsTheEditor depends on this.
		f.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		f.Dispose()
	End Sub

	''' <summary>
	''' Runs click and answers each modal dialog it opens: fill acts on the first, then each one's
	''' OK, Open or Save button is pressed. Returns the last message box's text, else dialog title.
	''' </summary>
	Private Shared Function Answer(ByVal click As Action, Optional ByVal fill As Action(Of Form) = Nothing) As String
		' Stays Nothing when click opens no modal dialog, which SaveWritesTheEditedPackage checks
		' for Save before any package is open.
		Dim shown As String = Nothing
		' A Windows Forms timer ticks on the UI thread; while click() blocks in a modal dialog,
		' that dialog's message loop still delivers the ticks.
		Dim timer As New Timer With {.Interval = 100}
		AddHandler timer.Tick, Sub()
								   ' Each tick answers at most one dialog, so a file dialog
								   ' followed by a message box takes two ticks.
								   Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal)
								   If dlg Is Nothing Then Exit Sub
								   Dim message As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
								   ' A dialog with a non-public msgbox_text field reports that
								   ' field; any other dialog reports its title.
								   shown = If(message Is Nothing, dlg.Text, CStr(message.GetValue(dlg)))
								   If fill IsNot Nothing Then fill(dlg)
								   ' Cleared so only the first dialog is filled in; any later one
								   ' is only confirmed.
								   fill = Nothing
								   ' Pressing the button ends the modal loop; First throws if no
								   ' button has one of these captions.
								   dlg.Controls.OfType(Of Button)().First(Function(b) {"OK", "Open", "Save"}.Contains(b.Text)).PerformClick()
							   End Sub
		timer.Start()
		' Returns only once every dialog it opened has been answered.
		click()
		' Disposed so the timer cannot answer dialogs opened by a later call.
		timer.Dispose()
		Return shown
	End Function

	''' <summary>
	''' Types text into the dialog's first text box or editable combo box (a file dialog's file name).
	''' </summary>
	Private Shared Function Typed(ByVal text As String) As Action(Of Form)
		' Takes the first match in Controls order; a combo box counts only when its style is
		' DropDown, i.e. editable, and First throws when nothing matches.
		Return Sub(dlg) dlg.Controls.OfType(Of Control)().First(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = text
	End Function

	Private Shared Function TempFile() As String
		' A new GUID gives each call its own path; the file is not created here.
		Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".u")
	End Function

	Private Sub SelectRows(ByVal list As ListView, ByVal ParamArray rows() As Integer)
		' CType throws unless the list sits directly on a tab page.
		f.TabControl1.SelectedTab = CType(list.Parent, TabPage)
		For Each row As Integer In rows
			' Adds to the selection without clearing earlier rows, so callers deselect rows
			' themselves when needed, as ViewPropsShowsEveryProperty does.
			list.Items(row).Selected = True
		Next
	End Sub

	Private Sub Open(ByVal sample As String)
		' Answer's result is ignored, so a failed open is not reported here.
		Answer(AddressOf f.btnOpen.PerformClick, Typed(Path.GetFullPath(Path.Combine("data", sample))))
	End Sub

	<Fact>
	Public Sub StartShowsTheEditor()
		Assert.Equal("Tables editor", f.Text)
		Assert.True(f.btnOpen.Visible)
	End Sub

	<Fact>
	Public Sub OpenFillsTablesAndCombos()
		Open("sample69.u")
		Assert.Equal(23, f.lbNameTable.Items.Count)
		Assert.Equal(New String() {"Core", "Package", "", "Core"}, f.lvImportTable.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
		Assert.Equal(New String() {"MyTex", "Texture", "", "Group1", "0x70004"}, f.lvExportTable.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
		Assert.Equal(23, f.cmbExpName.Items.Count)
		' The reference combos list imports -1, -2, … first, then 0, then exports 1, 2, …; with
		' five imports, ref -4 sits at index 3 and ref 3 at index 8.
		Assert.Equal("-1: Core", f.cmbExpClass.Items(0))
		Assert.Equal("0: None", f.cmbExpClass.Items(5))
		Assert.Equal("4: StateObj", f.cmbImpPkg.Items(9))
		Dim file As String = TempFile()
		IO.File.WriteAllText(file, "text")
		' The text file fails the tag check, and the constructor's message is shown in a message
		' box.
		Assert.Equal(file & " is not an Unreal package: the package tag is missing.", Answer(AddressOf f.btnOpen.PerformClick, Typed(file)))
		' The four rows of sample69 remain, so a failed open leaves the loaded package on show.
		Assert.Equal(4, f.lvExportTable.Items.Count)
	End Sub

	<Fact>
	Public Sub NameSelectAndSetRenamesRows()
		Open("sample69.u")
		f.lbNameTable.SelectedIndex = 7
		Assert.Equal("MyActor", f.tbName.Text)
		Assert.Equal("7:", f.lbNameInd.Text)
		f.tbName.Text = "Hero"
		f.btnNameSet.PerformClick()
		' Export 0 is named by name 7; its row changes because names are looked up on read.
		Assert.Equal("Hero", f.lbNameTable.Items(7))
		Assert.Equal("Hero", f.lvExportTable.Items(0).Text)
		Assert.Equal("7: Hero", f.cmbExpName.Items(7))
	End Sub

	<Fact>
	Public Sub FindSelectsFirstMatchOrSaysItIsMissing()
		' Passes as long as the click does not throw.
		f.btnNameFind.PerformClick() ' before any package is open
		Open("sample69.u")
		f.tbName.Text = "mytex"
		f.btnNameFind.PerformClick()
		' The search ignores case: "mytex" finds MyTex at 8.
		Assert.Equal(8, f.lbNameTable.SelectedIndex)
		f.tbName.Text = "Nowhere"
		Assert.Equal("Can't find Nowhere.", Answer(AddressOf f.btnNameFind.PerformClick))
		' A failed search leaves the earlier selection in place.
		Assert.Equal(8, f.lbNameTable.SelectedIndex)
	End Sub

	<Fact>
	Public Sub AddAppendsANewNameOnly()
		f.btnNameAdd.PerformClick() ' before any package is open
		Open("sample69.u")
		f.tbName.Text = "Brand"
		Assert.Equal("Added Brand at 23.", Answer(AddressOf f.btnNameAdd.PerformClick))
		Assert.Equal("Brand", f.lbNameTable.Items(23))
		Assert.Equal("23: Brand", f.cmbImpName.Items(23))
		f.tbName.Text = "ENGINE"
		' AddName ignores case, so ENGINE matches Engine at 2 and the count stays at 24.
		Assert.Equal("Name ENGINE already exists at 2.", Answer(AddressOf f.btnNameAdd.PerformClick))
		Assert.Equal(24, f.lbNameTable.Items.Count)
	End Sub

	<Fact>
	Public Sub ImportSelectAndSetWithObjectReferences()
		f.TabControl1.SelectedTab = f.TabPage2
		f.btnImpSet.PerformClick() ' before any package is open
		Open("sample69.u")
		SelectRows(f.lvImportTable, 2) ' Actor: class Core.Class, in Engine (-2)
		Assert.Equal(5, f.cmbImpName.SelectedIndex)
		Assert.Equal(4, f.cmbImpClass.SelectedIndex)
		Assert.Equal(1, f.cmbImpPkg.SelectedIndex)
		Assert.Equal(1, f.cmbImpClassPkg.SelectedIndex)
		f.cmbImpName.SelectedIndex = 9
		f.cmbImpPkg.SelectedIndex = 8 ' export 3, Group1
		f.btnImpSet.PerformClick()
		Assert.Equal(New String() {"Health", "Class", "Group1", "Core"}, f.lvImportTable.Items(2).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
		' Export 0's class is this import, so its class column follows the new name.
		Assert.Equal("Health", f.lvExportTable.Items(0).SubItems(1).Text)
	End Sub

	<Fact>
	Public Sub ImportPackageIsANameBeforeVersion50()
		Open("sample45.u")
		' Before version 50 an import's package is a name index, so the combo lists the 23 names
		' rather than object references.
		Assert.Equal(23, f.cmbImpPkg.Items.Count)
		SelectRows(f.lvImportTable, 2)
		Assert.Equal(2, f.cmbImpPkg.SelectedIndex)
		f.cmbImpPkg.SelectedIndex = 1
		f.btnImpSet.PerformClick()
		Assert.Equal("Core", f.lvImportTable.Items(2).SubItems(2).Text)
	End Sub

	<Fact>
	Public Sub ExportSelectAndSet()
		f.TabControl1.SelectedTab = f.TabPage3
		f.btnExpSet.PerformClick() ' before any package is open
		Open("sample69.u")
		SelectRows(f.lvExportTable, 1) ' MyTex: class -4, in export 3
		Assert.Equal(8, f.cmbExpName.SelectedIndex)
		Assert.Equal(3, f.cmbExpClass.SelectedIndex)
		Assert.Equal(5, f.cmbExpSuper.SelectedIndex)
		Assert.Equal(8, f.cmbExpPkg.SelectedIndex)
		Assert.Equal(&H70004, CInt(f.nuExpFlags.Value))
		f.cmbExpClass.SelectedIndex = 2
		f.cmbExpSuper.SelectedIndex = 6
		f.cmbExpPkg.SelectedIndex = 5
		f.nuExpFlags.Value = &H80000004
		f.btnExpSet.PerformClick()
		' Super index 6 is ref 1, MyActor; package index 5 is ref 0, which the table shows as an
		' empty column.
		Assert.Equal(New String() {"MyTex", "Actor", "MyActor", "", "0x80000004"}, f.lvExportTable.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
	End Sub

	<Fact>
	Public Sub FlagsEditReturnsTheTickedFlags()
		Open("sample69.u")
		SelectRows(f.lvExportTable, 0)
		' The flags dialog is expected to open centred on this point, which the asserts below
		' check.
		Cursor.Position = New Point(400, 300)
		Dim center As Point
		Answer(AddressOf f.btnExpFlags.PerformClick, Sub(dlg)
														 center = New Point(dlg.Left + dlg.Width \ 2, dlg.Top + dlg.Height \ 2)
														 CType(dlg.Controls("ListBox1"), ListBox).SetSelected(27, True)
													 End Sub)
		' Ticking item 27 adds &H4000000 to export 0's &H70004.
		Assert.Equal(&H4070004, CInt(f.nuExpFlags.Value))
		' The one-pixel margin allows for rounding when the width and height are halved.
		Assert.InRange(center.X, 399, 401) ' centred on the cursor
		Assert.InRange(center.Y, 299, 301)
	End Sub

	<Fact>
	Public Sub ExportNameButtonPicksANewOrExistingName()
		Open("sample69.u")
		SelectRows(f.lvExportTable, 0)
		Answer(AddressOf f.btnExpName.PerformClick, Typed("Hero"))
		Assert.Equal(23, f.cmbExpName.SelectedIndex)
		Assert.Equal("23: Hero", f.cmbExpName.Items(23))
		Answer(AddressOf f.btnExpName.PerformClick, Typed("mass"))
		' "mass" matches the existing Mass at 22, so no name is added.
		Assert.Equal(22, f.cmbExpName.SelectedIndex)
		f.btnExpSet.PerformClick()
		Assert.Equal("Mass", f.lvExportTable.Items(0).Text)
		' With no export selected, no dialog may open; one that did would block the test because
		' no Answer is running.
		f.btnExpName.PerformClick() ' no export selected after Set
		f.TabControl1.SelectedTab = f.TabPage1
		f.tbName.Text = "hero"
		f.btnNameFind.PerformClick()
		' The name added through the export dialog is still in the name table.
		Assert.Equal(23, f.lbNameTable.SelectedIndex)
	End Sub

	<Fact>
	Public Sub SaveDataWritesTheRawBytes()
		Open("sample69.u")
		SelectRows(f.lvExportTable, 1)
		Dim file As String = TempFile()
		Answer(AddressOf f.btnSaveData.PerformClick, Typed(file))
		' These are the same eight bytes PackageTests reads as export 1's data.
		Assert.Equal(New Byte() {&H16, 1, 7, 0, 1, 2, 3, 4}, IO.File.ReadAllBytes(file))
	End Sub

	<Fact>
	Public Sub ViewPropsShowsEveryProperty()
		Open("sample69.u")
		SelectRows(f.lvExportTable, 0)
		Assert.Equal(String.Join(vbCrLf, "Health = 100", "Speed = 2.5", "bHidden = True", "Tag = MyTag", "Owner = MyTex",
								 "Skin[2] = Texture", "Label = Hello", "Location = Vector 00-00-80-3F-00-00-00-40-00-00-40-40"),
					 Answer(AddressOf f.btnViewProps.PerformClick))
		f.lvExportTable.Items(0).Selected = False
		' Row 0 was deselected first because SelectRows only adds to the selection.
		SelectRows(f.lvExportTable, 3) ' StateObj, whose state frame Delete empties
		f.btnDelete.PerformClick()
		SelectRows(f.lvExportTable, 3)
		' With its data emptied, StateObj has no state frame or properties, so the shown text is
		' empty.
		Assert.Equal("", Answer(AddressOf f.btnViewProps.PerformClick))
	End Sub

	<Fact>
	Public Sub DeleteNullsOutTheSelectedExports()
		Open("sample69.u")
		SelectRows(f.lvExportTable, 0, 3)
		f.btnDelete.PerformClick()
		Assert.Equal(New String() {"", "Texture", "Package", ""}, f.lvExportTable.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
		Assert.Equal("MyActor", f.lvExportTable.Items(0).Text)
	End Sub

	<Fact>
	Public Sub LeaveNullsOutAllOtherExports()
		Open("sample69.u")
		SelectRows(f.lvExportTable, 1)
		f.btnLeave.PerformClick()
		Assert.Equal(New String() {"", "Texture", "", ""}, f.lvExportTable.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
		' Leave keeps the kept export's package reference, Group1.
		Assert.Equal("Group1", f.lvExportTable.Items(1).SubItems(3).Text)
	End Sub

	<Fact>
	Public Sub SaveWritesTheEditedPackage()
		Assert.Null(Answer(AddressOf f.btnSave.PerformClick, Typed(TempFile()))) ' no dialog before any package is open
		Open("sample61.u")
		f.lbNameTable.SelectedIndex = 7
		f.tbName.Text = "Hero"
		f.btnNameSet.PerformClick()
		SelectRows(f.lvExportTable, 0)
		f.btnDelete.PerformClick()
		Dim file As String = TempFile()
		Answer(AddressOf f.btnSave.PerformClick, Typed(file))
		Open(file)
		Assert.Equal("Hero", f.lbNameTable.Items(7))
		' After saving and reopening, the row keeps both the rename and the null-out; its name and
		' flags survive, while its class, super and package columns are empty.
		Assert.Equal(New String() {"Hero", "", "", "", "0x70004"}, f.lvExportTable.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
		Assert.Equal("Texture", f.lvExportTable.Items(1).SubItems(1).Text)
	End Sub

End Class
