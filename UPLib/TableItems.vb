Namespace PackageClasses

	''' <summary>
	''' Object flags of an export. Only what the library itself reads is named here.
	''' </summary>
	<Flags()>
	Public Enum EObjectFlags As Integer
		RF_HasStack = &H2000000
	End Enum

	Public Class NameTableItem
		Public Name As String
		''' <summary>
		''' Kept as read, for saving.
		''' </summary>
		Public Flags As UInteger
	End Class

	''' <summary>
	''' What imports and exports share. The *Str properties look the names up when read, so a
	''' rename shows at once.
	''' </summary>
	Public MustInherit Class ObjectTableItem
		Protected ReadOnly pkg As Package
		Public ObjectName As Integer

		Friend Sub New(ByVal pkg As Package)
			Me.pkg = pkg
		End Sub

		Public ReadOnly Property ObjectNameStr() As String
			Get
				Return pkg.GetName(ObjectName)
			End Get
		End Property
	End Class

	Public Class ImportTableItem
		Inherits ObjectTableItem
		Public ClassPackage As Integer
		Public ClassName As Integer
		''' <summary>
		''' An object reference, from version 50.
		''' </summary>
		Public Package As Integer
		''' <summary>
		''' A name index, before version 50.
		''' </summary>
		Public _PackageName As Integer

		Friend Sub New(ByVal pkg As Package)
			MyBase.New(pkg)
		End Sub

		Public ReadOnly Property ClassNameStr() As String
			Get
				Return pkg.GetName(ClassName)
			End Get
		End Property

		Public ReadOnly Property ClassPackageStr() As String
			Get
				Return pkg.GetName(ClassPackage)
			End Get
		End Property

		Public ReadOnly Property PackageStr() As String
			Get
				If pkg.PackageVersion >= 50 Then Return pkg.GetShortObjectName(Package)
				Return pkg.GetName(_PackageName)
			End Get
		End Property
	End Class

	Public Class ExportTableItem
		Inherits ObjectTableItem
		Public ClassRef As Integer
		Public Super As Integer
		Public Package As Integer
		Public ObjectFlags As EObjectFlags
		''' <summary>
		''' The export's serialized data, unparsed.
		''' </summary>
		Public Data As New List(Of Byte)

		Friend Sub New(ByVal pkg As Package)
			MyBase.New(pkg)
		End Sub

		Public ReadOnly Property ClassNameStr() As String
			Get
				Return pkg.GetShortObjectName(ClassRef)
			End Get
		End Property

		''' <summary>
		''' Leaves an empty object: no class, no super, no data. Name, package and flags stay, so
		''' references to it still resolve.
		''' </summary>
		Public Sub NullOut()
			ClassRef = 0
			Super = 0
			Data.Clear()
		End Sub

		''' <summary>
		''' Reads the tagged properties at the start of the data (after the state frame when the
		''' flags hold RF_HasStack and NullOut has not emptied the data), up to the "None" name or the
		''' end of the data.
		''' </summary>
		Public Function GetProperties() As PropertyList
			Dim r As New BinaryReader(New MemoryStream(Data.ToArray()))
			Dim props As New PropertyList
			If Data.Count > 0 AndAlso (ObjectFlags And EObjectFlags.RF_HasStack) <> 0 Then
				Dim node As Integer = ReadIndex(r)
				ReadIndex(r) ' state node
				r.ReadInt64() ' probe mask
				r.ReadInt32() ' latent action
				If node <> 0 Then ReadIndex(r) ' offset
			End If
			Dim sizes() As Integer = {1, 2, 4, 12, 16}
			Do While r.BaseStream.Position < r.BaseStream.Length
				Dim name As String = pkg.GetName(ReadIndex(r))
				If String.Equals(name, "None", StringComparison.OrdinalIgnoreCase) Then Exit Do
				Dim info As Integer = r.ReadByte()
				Dim type As Integer = info And &HF
				Dim structName As String = If(type = 10, pkg.GetName(ReadIndex(r)) & " ", "")
				Dim size As Integer
				Select Case (info >> 4) And 7
					Case 5
						size = r.ReadByte()
					Case 6
						size = r.ReadUInt16()
					Case 7
						size = r.ReadInt32()
					Case Else
						size = sizes((info >> 4) And 7)
				End Select
				Dim arrayIndex As Integer = 0
				If (info And &H80) <> 0 AndAlso type <> 3 Then
					Dim b As Integer = r.ReadByte()
					If b < &H80 Then
						arrayIndex = b
					ElseIf b < &HC0 Then
						arrayIndex = ((b And &H7F) << 8) + r.ReadByte()
					Else
						arrayIndex = ((b And &H3F) << 24) + (CInt(r.ReadByte()) << 16) + (CInt(r.ReadByte()) << 8) + r.ReadByte()
					End If
				End If
				Dim bytes As Byte() = r.ReadBytes(If(type = 3, 0, size))
				Dim v As New BinaryReader(New MemoryStream(bytes))
				Dim value As String
				Select Case type
					Case 1
						value = CStr(bytes(0))
					Case 2
						value = CStr(v.ReadInt32())
					Case 3
						value = CStr((info And &H80) <> 0)
					Case 4
						value = CStr(v.ReadSingle())
					Case 5
						value = pkg.GetShortObjectName(ReadIndex(v))
					Case 6
						value = pkg.GetName(ReadIndex(v))
					Case 13
						Dim length As Integer = ReadIndex(v)
						value = PackageClasses.Package.NameEncoding.GetString(v.ReadBytes(length), 0, length - 1)
					Case Else
						value = structName & BitConverter.ToString(bytes)
				End Select
				props.Add(name & If(arrayIndex <> 0, "[" & arrayIndex & "]", "") & " = " & value)
			Loop
			Return props
		End Function
	End Class

	''' <summary>
	''' One line a property: "Name = value", or "Name[index] = value" where the index is not 0.
	''' </summary>
	Public Class PropertyList
		Inherits List(Of String)

		Public Overloads Function ToString(ByVal multiLine As Boolean, ByVal indent As String) As String
			Dim lines As New List(Of String)
			For Each line As String In Me
				lines.Add(indent & line)
			Next
			Return String.Join(If(multiLine, vbCrLf, ", "), lines)
		End Function
	End Class

End Namespace
