''' <summary>
''' The rules of UPLib.PackageClasses that the editor's jobs rest on.
''' </summary>
Public Class PackageTests

	Private Shared Function Sample(ByVal name As String) As String
		' A relative path, resolved against the test run's working directory.
		Return Path.Combine("data", name)
	End Function

	''' <summary>
	''' Every field of every table, as text.
	''' </summary>
	Private Shared Function Describe(ByVal pkg As Package) As String
		' The version, then every field of each table item, so two packages that compare equal
		' hold the same tables.
		Dim text As New List(Of String) From {CStr(pkg.PackageVersion)}
		text.AddRange(pkg.NameTable.Select(Function(n) n.Name & " " & n.Flags))
		text.AddRange(pkg.ImportTable.Select(Function(i) String.Join(" ", i.ClassPackage, i.ClassName, i.Package, i._PackageName, i.ObjectName)))
		text.AddRange(pkg.ExportTable.Select(Function(e) String.Join(" ", e.ClassRef, e.Super, e.Package, e.ObjectName, e.ObjectFlags, BitConverter.ToString(e.Data.ToArray()))))
		Return String.Join(vbLf, text)
	End Function

	''' <summary>
	''' What the header keeps as read: tag, versions, package flags, and the heritage GUIDs (before
	''' version 68) or the GUID and generations.
	''' </summary>
	Private Shared Function KeptHeader(ByVal file As String) As String
		Dim bytes As Byte() = IO.File.ReadAllBytes(file)
		' The version is the UInt16 after the 4-byte tag; before 68 the heritage count and offset
		' sit at 36 and 40, otherwise the GUID starts at 36 and the generation count follows at
		' 52, so the block is 20 + 8 × count bytes.
		Dim kept As Byte() = If(BitConverter.ToUInt16(bytes, 4) < 68,
								bytes.Skip(BitConverter.ToInt32(bytes, 40)).Take(16 * BitConverter.ToInt32(bytes, 36)),
								bytes.Skip(36).Take(20 + 8 * BitConverter.ToInt32(bytes, 52))).ToArray()
		' The first 12 bytes are the tag, both versions and the package flags.
		Return BitConverter.ToString(bytes, 0, 12) & " " & BitConverter.ToString(kept)
	End Function

	<Fact>
	Public Sub CompactIndexRoundTripsEveryLength()
		Dim values() As Integer = {0, -3, 100, -8192, 1048575, -134217727, Integer.MaxValue}
		' The first byte carries 6 bits and each further byte 7: 100 needs 7 bits (2 bytes), 8192
		' needs 14 (3), 2^27 - 1 needs 27 (4), and Integer.MaxValue needs the fifth byte.
		Dim lengths() As Integer = {1, 1, 2, 3, 3, 4, 5}
		For i As Integer = 0 To values.Length - 1
			Dim stream As New MemoryStream
			WriteIndex(New BinaryWriter(stream), values(i))
			Assert.Equal(lengths(i), stream.Length)
			stream.Position = 0
			Assert.Equal(values(i), ReadIndex(New BinaryReader(stream)))
			Assert.Equal(stream.Length, stream.Position)
		Next
		Dim bytes As New MemoryStream
		WriteIndex(New BinaryWriter(bytes), -100)
		' 100 is 1100100 in binary; the low 6 bits are &H24, plus &H80 for the sign and &H40 for
		' more, giving &HE4, and the remaining 100 >> 6 = 1 is written as &H01.
		Assert.Equal(New Byte() {&HE4, &H1}, bytes.ToArray())
	End Sub

	<Theory>
	<InlineData("sample69.u")>
	<InlineData("sample61.u")>
	<InlineData("sample45.u")>
	Public Sub EachVersionReadsAndRoundTrips(ByVal name As String)
		' The three samples hold the same content, so each of the version branches is covered:
		' names without a length before 64, import package names before 50, heritage before 68.
		Dim pkg As New Package(Sample(name))
		Assert.Equal("Mass", pkg.GetName(22))
		Assert.Equal(&H70010UI, pkg.NameTable(22).Flags)
		Assert.Equal("Engine", pkg.ImportTable(2).PackageStr)
		Assert.Equal("Core", pkg.ImportTable(2).ClassPackageStr)
		Assert.Equal("Group1", pkg.GetShortObjectName(pkg.ExportTable(1).Package))
		Assert.Equal(New Byte() {&H16, 1, 7, 0, 1, 2, 3, 4}, pkg.ExportTable(1).Data.ToArray())
		Dim file As String = Path.GetTempFileName()
		pkg.Save(file)
		Assert.Equal(Describe(pkg), Describe(New Package(file)))
		' Save rewrites offsets and counts but must keep these header bytes unchanged.
		Assert.Equal(KeptHeader(Sample(name)), KeptHeader(file))
	End Sub

	<Fact>
	Public Sub EditsAndNullOutSurviveSaving()
		Dim pkg As New Package(Sample("sample69.u"))
		pkg.NameTable(7).Name = "Hero"
		For i As Integer = 1 To 50
			' The 23 names grow to 73, so Extra50 sits at 72; its index is above 63 and needs a
			' two-byte compact index, which lengthens the tables.
			pkg.AddName("Extra" & i)
		Next
		Assert.Equal(2, pkg.AddName("ENGINE"))
		pkg.ImportTable(2).ObjectName = 72
		pkg.ExportTable(1).ObjectName = 70
		pkg.ExportTable(0).NullOut()
		Dim file As String = Path.GetTempFileName()
		pkg.Save(file)
		Dim reopened As New Package(file)
		Assert.Equal(Describe(pkg), Describe(reopened))
		Assert.Equal("Extra50", reopened.ImportTable(2).ObjectNameStr)
		Dim nulled As ExportTableItem = reopened.ExportTable(0)
		Assert.Equal({0, 0, 0}, {nulled.ClassRef, nulled.Super, nulled.Data.Count})
		Assert.Equal("Hero", nulled.ObjectNameStr)
		Assert.Equal(&H70004, CInt(nulled.ObjectFlags))
		' Export 3's state frame is still skipped after saving.
		Assert.Equal("Counter = 42", reopened.ExportTable(3).GetProperties().ToString(True, Nothing))
	End Sub

	<Fact>
	Public Sub PropertiesReadStateFrameArrayIndicesAndOtherTypes()
		Dim pkg As New Package(Sample("sample69.u"))
		Assert.Equal("Counter = 42", pkg.ExportTable(3).GetProperties().ToString(True, Nothing))
		' Health[256] = 5 and Health[65536] = 6 (ints), Label = a 5-byte array value shown in hex,
		' then the data ends without "None".
		pkg.ExportTable(1).Data = New List(Of Byte) From {9, &HA2, &H81, 0, 5, 0, 0, 0, 9, &HA2, &HC0, 1, 0, 0, 6, 0, 0, 0,
														  14, &H59, 5, 1, 2, 3, 4, 5}
		' &HA2 is type 2 with size code 2 (4 bytes) and the array bit; &H81,0 gives index 256 and
		' &HC0,1,0,0 gives 65536; &H59 is type 9 with its size in the next byte (5), shown as hex;
		' reading stops at the end of the data.
		Assert.Equal({"Health[256] = 5", "Health[65536] = 6", "Label = 01-02-03-04-05"}, pkg.ExportTable(1).GetProperties())
	End Sub

	<Fact>
	Public Sub RefusesAFileWithoutThePackageTag()
		Dim file As String = Path.GetTempFileName()
		IO.File.WriteAllBytes(file, New Byte() {1, 2, 3, 4, 5, 6, 7, 8})
		' The first four bytes do not match the package tag, so the constructor throws before it
		' reads anything else.
		Dim e As Exception = Assert.Throws(Of InvalidDataException)(Function() New Package(file))
		Assert.Contains("not an Unreal package", e.Message)
	End Sub

End Class
