' Keeps an ordered list of project template options, picks out the active one and revives each
' stored template once. ActiveTemplate returns Nothing when no entry is active.
Namespace Inspection2020
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ExtProjectTemplateCollection
Inherits System.Collections.CollectionBase

	Private mResuscitated As Boolean = False

	Public Sub New()
		MyBase.New()
	End Sub

	Public Function Add(ByVal Item As ExtProjectTemplateOptions) As Integer
		Return MyBase.List.Add(Item)
	End Function

	Default Public Property Item(ByVal key As Integer) As ExtProjectTemplateOptions
		Get
			Return CType(MyBase.List.Item(key), ExtProjectTemplateOptions)
		End Get
		Set(ByVal value As ExtProjectTemplateOptions)
			MyBase.List.Item(key) = value
		End Set
	End Property
	Public Function ActiveTemplate() As ExtProjectTemplateOptions
		ActiveTemplate = Nothing
		If Not Me.List Is Nothing Then
			If Me.List.Count > 0 Then
				' The first active entry in list order wins; entries that are Nothing are skipped.
				For Each item As ExtProjectTemplateOptions In Me.List
					If Not item Is Nothing Then
						If item.Active Then
							ActiveTemplate = item
							Exit Function
						End If
					End If
				Next
			End If
		End If
	End Function
	Friend Sub resuscitate()
		Try
			' The flag is set only after the whole loop succeeds, so an error leaves it False and
			' a later call revives every template again.
			If mResuscitated = False Then
				For Each template As ExtProjectTemplateOptions In InnerList
					template.Resuscitate()
				Next
				mResuscitated = True
			End If
		Catch ex As Exception
			MsgBox(ex.ToString)
		End Try

	End Sub

End Class
End Namespace
