Namespace PackageClasses

	''' <summary>
	''' An Unreal package held whole in memory: its header, name, import and export tables and the
	''' data of every export. Save writes it all back, so saving over the opened file works.
	''' </summary>
	Public Class Package

		Private Const PackageTag As UInteger = &H9E2A83C1UI

		''' <summary>
		''' Names are single bytes; Latin-1 gives every byte back as it was read.
		''' </summary>
		Friend Shared ReadOnly NameEncoding As Encoding = Encoding.GetEncoding("ISO-8859-1")

		Public ReadOnly PackageVersion As Integer
		Public ReadOnly NameTable As New List(Of NameTableItem)
		Public ReadOnly ImportTable As New List(Of ImportTableItem)
		Public ReadOnly ExportTable As New List(Of ExportTableItem)

		' Kept as read for Save: the licensee version and package flags, and for version < 68 the
		' heritage GUIDs, else the GUID with the generation count and generations.
		Private ReadOnly licenseeVersion As UShort
		Private ReadOnly packageFlags As UInteger
		Private ReadOnly heritage As Byte()
		Private ReadOnly guidAndGenerations As Byte()

		Public Sub New(ByVal fileName As String)
			Dim r As New BinaryReader(New MemoryStream(File.ReadAllBytes(fileName)))
			If r.ReadUInt32() <> PackageTag Then
				Throw New InvalidDataException(fileName & " is not an Unreal package: the package tag is missing.")
			End If
			PackageVersion = r.ReadUInt16()
			licenseeVersion = r.ReadUInt16()
			packageFlags = r.ReadUInt32()
			Dim nameCount As Integer = r.ReadInt32(), nameOffset As Integer = r.ReadInt32()
			Dim exportCount As Integer = r.ReadInt32(), exportOffset As Integer = r.ReadInt32()
			Dim importCount As Integer = r.ReadInt32(), importOffset As Integer = r.ReadInt32()
			If PackageVersion < 68 Then
				Dim heritageCount As Integer = r.ReadInt32()
				r.BaseStream.Position = r.ReadInt32()
				heritage = r.ReadBytes(heritageCount * 16)
			Else
				' GUID (16 bytes), generation count, generations: read as one block.
				r.BaseStream.Position += 16
				Dim generationCount As Integer = r.ReadInt32()
				r.BaseStream.Position -= 20
				guidAndGenerations = r.ReadBytes(20 + generationCount * 8)
			End If

			r.BaseStream.Position = nameOffset
			For i As Integer = 1 To nameCount
				Dim item As New NameTableItem
				If PackageVersion < 64 Then
					Dim bytes As New List(Of Byte)
					Dim b As Byte = r.ReadByte()
					Do While b <> 0
						bytes.Add(b)
						b = r.ReadByte()
					Loop
					item.Name = NameEncoding.GetString(bytes.ToArray())
				Else
					Dim length As Integer = ReadIndex(r)
					item.Name = NameEncoding.GetString(r.ReadBytes(length), 0, length - 1)
				End If
				item.Flags = r.ReadUInt32()
				NameTable.Add(item)
			Next

			r.BaseStream.Position = importOffset
			For i As Integer = 1 To importCount
				Dim imp As New ImportTableItem(Me)
				imp.ClassPackage = ReadIndex(r)
				imp.ClassName = ReadIndex(r)
				If PackageVersion >= 50 Then
					imp.Package = r.ReadInt32()
				Else
					imp._PackageName = ReadIndex(r)
				End If
				imp.ObjectName = ReadIndex(r)
				ImportTable.Add(imp)
			Next

			r.BaseStream.Position = exportOffset
			For i As Integer = 1 To exportCount
				Dim exp As New ExportTableItem(Me)
				exp.ClassRef = ReadIndex(r)
				exp.Super = ReadIndex(r)
				exp.Package = r.ReadInt32()
				exp.ObjectName = ReadIndex(r)
				exp.ObjectFlags = CType(r.ReadInt32(), EObjectFlags)
				Dim serialSize As Integer = ReadIndex(r)
				If serialSize > 0 Then
					Dim serialOffset As Integer = ReadIndex(r)
					Dim tablePosition As Long = r.BaseStream.Position
					r.BaseStream.Position = serialOffset
					exp.Data.AddRange(r.ReadBytes(serialSize))
					r.BaseStream.Position = tablePosition
				End If
				ExportTable.Add(exp)
			Next
		End Sub

		''' <summary>
		''' Writes the header as read, with counts and offsets of the tables as they are now, then
		''' the heritage table (version &lt; 68), names, imports, every export's data and the exports.
		''' </summary>
		Public Sub Save(ByVal fileName As String)
			Dim stream As New MemoryStream
			Dim w As New BinaryWriter(stream)
			' The header has a fixed size: the rest is written after it first, then the header with
			' the offsets that came out.
			stream.Position = 36 + If(PackageVersion < 68, 8, guidAndGenerations.Length)
			Dim heritageOffset As Integer
			If PackageVersion < 68 Then
				heritageOffset = CInt(stream.Position)
				w.Write(heritage)
			End If

			Dim nameOffset As Integer = CInt(stream.Position)
			For Each item As NameTableItem In NameTable
				Dim bytes As Byte() = NameEncoding.GetBytes(item.Name & vbNullChar)
				If PackageVersion >= 64 Then WriteIndex(w, bytes.Length)
				w.Write(bytes)
				w.Write(item.Flags)
			Next

			Dim importOffset As Integer = CInt(stream.Position)
			For Each imp As ImportTableItem In ImportTable
				WriteIndex(w, imp.ClassPackage)
				WriteIndex(w, imp.ClassName)
				If PackageVersion >= 50 Then
					w.Write(imp.Package)
				Else
					WriteIndex(w, imp._PackageName)
				End If
				WriteIndex(w, imp.ObjectName)
			Next

			Dim serialOffsets As New List(Of Integer)
			For Each exp As ExportTableItem In ExportTable
				serialOffsets.Add(CInt(stream.Position))
				w.Write(exp.Data.ToArray())
			Next

			Dim exportOffset As Integer = CInt(stream.Position)
			For i As Integer = 0 To ExportTable.Count - 1
				Dim exp As ExportTableItem = ExportTable(i)
				WriteIndex(w, exp.ClassRef)
				WriteIndex(w, exp.Super)
				w.Write(exp.Package)
				WriteIndex(w, exp.ObjectName)
				w.Write(CInt(exp.ObjectFlags))
				WriteIndex(w, exp.Data.Count)
				If exp.Data.Count > 0 Then WriteIndex(w, serialOffsets(i))
			Next

			stream.Position = 0
			w.Write(PackageTag)
			w.Write(CUShort(PackageVersion))
			w.Write(licenseeVersion)
			w.Write(packageFlags)
			w.Write(NameTable.Count)
			w.Write(nameOffset)
			w.Write(ExportTable.Count)
			w.Write(exportOffset)
			w.Write(ImportTable.Count)
			w.Write(importOffset)
			If PackageVersion < 68 Then
				w.Write(heritage.Length \ 16)
				w.Write(heritageOffset)
			Else
				w.Write(guidAndGenerations)
			End If
			File.WriteAllBytes(fileName, stream.ToArray())
		End Sub

		Public Function GetName(ByVal index As Integer) As String
			Return NameTable(index).Name
		End Function

		''' <summary>
		''' 0 is "None", -1, -2, … are imports 0, 1, … and 1, 2, … are exports 0, 1, ….
		''' </summary>
		Public Function GetShortObjectName(ByVal objRef As Integer) As String
			If objRef < 0 Then
				Return ImportTable(-objRef - 1).ObjectNameStr
			ElseIf objRef > 0 Then
				Return ExportTable(objRef - 1).ObjectNameStr
			End If
			Return "None"
		End Function

		''' <summary>
		''' Returns the index of the name, appending it when no name matches without regard to case.
		''' </summary>
		Public Function AddName(ByVal name As String) As Integer
			For i As Integer = 0 To NameTable.Count - 1
				If String.Equals(NameTable(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
			Next
			NameTable.Add(New NameTableItem With {.Name = name})
			Return NameTable.Count - 1
		End Function

	End Class

	''' <summary>
	''' Compact indices: signed integers of 1 to 5 bytes.
	''' </summary>
	Public Module CompactIndex

	''' <summary>
	''' Reads a compact index: the first byte holds the sign (bit 7), whether more follows
	''' (bit 6) and the lowest 6 bits; bytes 2 to 4 hold 7 bits and a "more" bit, a fifth all 8.
	''' </summary>
	Public Function ReadIndex(ByVal r As BinaryReader) As Integer
		Dim b As Integer = r.ReadByte()
		Dim negative As Boolean = (b And &H80) <> 0
		Dim value As Integer = b And &H3F
		If (b And &H40) <> 0 Then
			For shift As Integer = 6 To 27 Step 7
				b = r.ReadByte()
				If shift = 27 Then
					value = value Or (b << 27)
					Exit For
				End If
				value = value Or ((b And &H7F) << shift)
				If (b And &H80) = 0 Then Exit For
			Next
		End If
		Return If(negative, -value, value)
	End Function

	Public Sub WriteIndex(ByVal w As BinaryWriter, ByVal value As Integer)
		Dim rest As Integer = Math.Abs(value)
		Dim b As Integer = (rest And &H3F) Or If(value < 0, &H80, 0)
		rest >>= 6
		If rest > 0 Then b = b Or &H40
		w.Write(CByte(b))
		For shift As Integer = 6 To 27 Step 7
			If rest = 0 Then Exit For
			If shift = 27 Then
				w.Write(CByte(rest))
				Exit For
			End If
			b = rest And &H7F
			rest >>= 7
			If rest > 0 Then b = b Or &H80
			w.Write(CByte(b))
		Next
	End Sub

	End Module

End Namespace
