' Keeps a typed list of UserRole objects on top of CollectionBase, filled one at a time, by
' position, or from an array, and read back by index or copied out as an array.
Imports System
Imports System.Collections
<Serializable()> Public Class UserRoleCollection
	Inherits CollectionBase
Public Default ReadOnly Property Item(ByVal index As Integer) As UserRole
	Get
		Return DirectCast(List(index), UserRole)
	End Get
End Property
Public Sub Add(ByVal item As UserRole)
	MyBase.List.Add(item)
End Sub
Public Sub Insert(ByVal index As Integer, ByVal item As UserRole)
	MyBase.List.Insert(index, item)
End Sub
Public Function ToArray() As UserRole()
	' With Count 0 this declares arr(-1), a zero-length array.
	Dim arr(Count-1) As UserRole
	Dim i As Integer
	For i=0 To Count-1
		arr(i) = Item(i)
	Next	
	Return arr
End Function
Public Sub AddArray(ByVal objects() As UserRole)
	' Goes through InnerList, so CollectionBase's OnValidate and OnInsert hooks do not run for
	' these items, unlike Add and Insert.
	MyBase.InnerList.AddRange(objects)
End Sub
End Class
