Option Explicit On

Imports System.Xml.Serialization
Imports DevExpress.XtraTreeList

Namespace Inspection

''' <summary>
''' A sheet whose children are views or annotations placed directly on it; Views is the same list as
''' Children.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Public Class ExtSheet
    Inherits ExtCADObject

    Public Const Index_Field As String = "SheetIndex"

    Private mIndex As Integer = 0

    Private Sub New()
    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal sheetName As String, ByVal sheetID As String, ByVal sheetIndex As Integer)
        MyBase.New(parent, sheetName, sheetID)
        Me.mIndex = sheetIndex
    End Sub

    ''' <summary>
    ''' Moves nodeToInsert in front of the first annotation that should follow balloonNumber,
    ''' walking this sheet's children in order. Returns True only when such an annotation was found;
    ''' False also covers moving the node to the end and any exception, which is swallowed.
    ''' </summary>
    Public Function InsertionMade(ByVal balloonNumber As Integer, ByRef nodeToInsert As ExtCADAnnotation) As Boolean
        Dim nodeParent As ExtCADObject = nodeToInsert.Parent
        Dim sheet As ExtSheet = nodeToInsert.GetSheetParent
        Dim childRemovedIndex As Integer = -1
        Dim nodeReplaced As Boolean = False
        Dim nodeDeleted As Boolean = False
        Dim objectBeforeIndex As Integer = -1

        Try
            'go through all children in characteristic tree of model
            For k = 0 To Children.Count - 1
                Dim child As ExtCADObject = CType(Children(k), ExtCADObject)

                If TypeOf child Is ExtCADAnnotation Then

                    Dim sheetAnn As ExtCADAnnotation = TryCast(child, ExtCADAnnotation)

                    ' Position just after the last child examined, used as the insertion point if
                    ' no later balloon follows.
                    objectBeforeIndex = k + 1 'insert after current index
                    ' Annotations directly on the sheet must be strictly greater: inserting
                    ' balloon 5 passes an annotation numbered 5 and stops at 6. Annotations inside
                    ' views already stop at 5.
                    If CInt(sheetAnn.GetMajorBalloonNumber(True)) >= balloonNumber + 1 Then
                        ' The nodeToInsert is on the sheet
                        If sheet Is Me Then
                            RelocateChild(nodeToInsert, k, True)
                            ' The nodeToInsert's parent is in a different sheet
                        Else
                            ' The node sits on another sheet object; GetOriginalGUID decides
                            ' whether both still count as this sheet.
                            Dim nodeToInsertSheetGUID As String = GetOriginalGUID(sheet)

                            ' The sheetAnn is on this sheet so insert the new annotation
                            If GetOriginalGUID(Me).Equals(nodeToInsertSheetGUID) Then
                                RelocateChild(nodeToInsert, k, False)
                                ' The sheetAnn is on a different sheet so we must create a new one
                            Else
                                ' The node goes to the document level next to this sheet: before
                                ' it when k is 0, otherwise right after it, followed by a subtree
                                ' built from sheetAnn.
                                Dim newSheetAnnIndex As Integer = Me.Parent.Children.IndexOf(Me)

                                Dim newSheetAnn As ExtCADObject = Nothing
                                childRemovedIndex = MakeUnlinkedSubtree(nodeToInsert, newSheetAnn, Me.Parent.GetType, False, False)
                                If k = 0 Then
                                    Me.Parent.InsertChild(newSheetAnn, newSheetAnnIndex)
                                Else
                                    Dim newAnn As ExtCADObject = Nothing
                                    MakeUnlinkedSubtree(sheetAnn, newAnn, Me.Parent.GetType, False, False)
                                    Me.Parent.InsertChild(newSheetAnn, newSheetAnnIndex + 1)
                                    Me.Parent.InsertChild(newAnn, newSheetAnnIndex + 2)
                                End If
                            End If
                        End If
                        Return True
                    Else
                        'Check if we reached the end of a sheet and the nodeToInsert is last to insert
                        If k = Children.Count - 1 AndAlso sheet Is Me Then
                            'if the CAD objects is on the same sheet, relocate as last
                            'child in the list, by the order of the balloon number
                            RelocateChild(nodeToInsert, objectBeforeIndex, True)
                        End If
                    End If
                Else
                    ' Every child that is not an annotation is treated as a view whose children
                    ' must all be ExtCADAnnotation; another type throws, and the catch turns that
                    ' into False.
                    Dim children1 As ArrayList = CType(child, ExtCADObject).Children

                    If children1.Count > 0 Then

                        objectBeforeIndex = k + 1 'insert after current index

                        For i = 0 To children1.Count - 1

                            Dim viewAnn As ExtCADAnnotation = CType(children1(i), ExtCADAnnotation)
                            If CInt(viewAnn.GetMajorBalloonNumber(True)) >= balloonNumber Then

                                ' The nodeToInsert's parent is on the sheet
                                If nodeParent Is child Then
                                    CType(child, ExtCADObject).RelocateChild(nodeToInsert, i, True)
                                    ' The nodeToInsert's parent is in a different sheet
                                Else
                                    Dim toInsertParentSheetGUID As String = GetOriginalGUID(nodeParent)

                                    ' The sheetAnn is on this sheet so insert the new annotation
                                    If GetOriginalGUID(child).Equals(toInsertParentSheetGUID) Then
                                        CType(child, ExtCADObject).RelocateChild(nodeToInsert, i, False)
                                        ' The sheetAnn is on a different sheet so we must create a new one
                                    Else
                                        Dim newSheetAnnindex As Integer
                                        Dim newSheetAnn As ExtCADObject = Nothing
                                        ' If the node belongs to this sheet, the new subtree goes
                                        ' among this sheet's children at the view's index;
                                        ' otherwise it goes to the document at this sheet's index.
                                        If sheet Is Me Then
                                            newSheetAnnindex = Me.Children.IndexOf(CType(child, ExtCADObject))
                                            childRemovedIndex = MakeUnlinkedSubtree(nodeToInsert, newSheetAnn, Me.GetType, False, False)
                                            If i = 0 Then
                                                InsertChild(newSheetAnn, newSheetAnnindex)
                                            Else
                                                Dim newAnn As ExtCADObject = Nothing
                                                MakeUnlinkedSubtree(viewAnn, newAnn, Me.GetType, False, False)
                                                InsertChild(newSheetAnn, newSheetAnnindex + 1)
                                                InsertChild(newAnn, newSheetAnnindex + 2)
                                            End If
                                        Else
                                            newSheetAnnindex = Me.Parent.Children.IndexOf(Me)
                                            childRemovedIndex = MakeUnlinkedSubtree(nodeToInsert, newSheetAnn, Me.Parent.GetType, False, False)
                                            If i = 0 Then
                                                Me.Parent.InsertChild(newSheetAnn, newSheetAnnindex)
                                            Else
                                                Dim newAnn As ExtCADObject = Nothing
                                                MakeUnlinkedSubtree(viewAnn, newAnn, Me.Parent.GetType, False, False)
                                                Me.Parent.InsertChild(newSheetAnn, newSheetAnnindex + 1)
                                                Me.Parent.InsertChild(newAnn, newSheetAnnindex + 2)
                                            End If
                                        End If
                                    End If
                                End If
                                Return True
                            Else
                                'If the parent is not found on the sheet, check to see if it is the end
                                'of the sheet, and, if so, remove the node from the parent.
                                If nodeReplaced = False AndAlso i = children1.Count - 1 Then

                                    ' When a view holds no balloon late enough, removal of the
                                    ' node from that view is tried; nodeReplaced stops further
                                    ' attempts once one returns an index other than -1.
                                    childRemovedIndex = child.RemoveChild(nodeToInsert, True)

                                    If childRemovedIndex <> -1 Then

                                        nodeReplaced = True

                                        'In case there is no balloon number in a view then make the child as the first object.
                                        If k = Children.Count - 1 Then
                                            ' Set only when the removal happened in the sheet's
                                            ' last child.
                                            nodeDeleted = True
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If

                    'Insert the object either in the xml or anywhere in the sheet
                    If k = Children.Count - 1 Then
                        ' Reached only when the last child is a view. A node removed from that
                        ' last view is appended back to it; otherwise it is removed from the sheet
                        ' itself, if not removed already, and reinserted using objectBeforeIndex.
                        If nodeDeleted = True Then
                            'If object is replaced with another view then add the child as the first object in the xml
                            child.AddChild(nodeToInsert)
                        Else
                            If nodeReplaced = False Then
                                childRemovedIndex = Me.RemoveChild(nodeToInsert, True)
                                If childRemovedIndex <> -1 Then
                                    ' objectBeforeIndex was counted before the removal, so both
                                    ' indices go to GetInsertIndex.
                                    Me.InsertChild(nodeToInsert, CInt(GetInsertIndex(objectBeforeIndex, childRemovedIndex)))
                                End If
                            Else
                                Me.InsertChild(nodeToInsert, objectBeforeIndex)
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function

    <XmlElement(GetType(ExtView), ElementName:="ExtView")>
    <XmlElement(GetType(ExtCADAnnotation), ElementName:="ExtCADCharacteristic")>
    Public Property Views() As ArrayList
        Get
            Return Children
        End Get
        Set(ByVal value As ArrayList)
            Children = value
        End Set
    End Property
    Public Property SheetIndex() As Integer
        Get
            Return Me.mIndex
        End Get
        Set(ByVal value As Integer)
            Me.mIndex = value
        End Set
    End Property
    Public Overrides Sub VirtualTreeGetCellValue(ByVal info As VirtualTreeGetCellValueInfo)
        MyBase.VirtualTreeGetCellValue(info)
        Dim fieldName = info.Column.Name
        Select Case fieldName
            Case Index_Field
                info.CellData = mIndex
        End Select
    End Sub
    Public Overrides Sub VirtualTreeSetCellValue(ByVal info As VirtualTreeSetCellValueInfo)
        MyBase.VirtualTreeSetCellValue(info)
        Dim fieldName = info.Column.Name
        Select Case fieldName
            Case Index_Field
                ' CInt turns Nothing into 0; any value it cannot convert throws.
                mIndex = CInt(info.NewCellData)
        End Select
    End Sub
End Class
End Namespace
