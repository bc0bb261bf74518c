Imports System
Imports System.Reflection
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports DevExpress.XtraTreeList.Columns

Namespace Inspection
''' <summary>
''' Groups its characteristics into subgroups. A characteristic's SubGroup and SubGroupIndex are
''' meant to equal its position in mGroupedChildren.
''' </summary>
<ComVisible(False)> _
Public Class ExtCADAnnotation
    Inherits ExtBalloonedCADObject

    Public Const TYPE_Field As String = "Type"

    Private mType As ExtAttributeType_e
    ''' <summary>
    ''' Each entry is one subgroup. A subgroup that has been emptied stays in the list, so the
    ''' SubGroup values of later subgroups stay valid.
    ''' </summary>
    Private mGroupedChildren As New List(Of ArrayList)

    Private Sub New()
        MyBase.New(Nothing, "", "", "")
    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal CADCharacteristicName As String, ByVal guid As String, ByVal type As ExtAttributeType_e)
        MyBase.New(parent, CADCharacteristicName, guid, "")
        mType = type
    End Sub

    ''' <summary>
    ''' Walks up the parent chain and returns Nothing when no ancestor is an ExtSheet.
    ''' </summary>
    Public Function GetSheetParent() As ExtSheet
        Dim current As ExtCADObject = Me.Parent
        Do While Not current Is Nothing AndAlso Not TypeOf current Is ExtSheet
            current = current.Parent
        Loop

        Return current
    End Function

    ''' <summary>
    ''' Serialized as one flat list. On load the serializer adds each item to the base list that the
    ''' getter returns; the next read hands them to the setter, which sends each through AddChild to
    ''' rebuild the subgroups from each item's SubGroup value.
    ''' </summary>
    <XmlElement(GetType(ExtDrariViaCharacteristic), ElementName:="ExtDrariViaCharacteristic")> _
    Public Property DrariViaCharacteristics() As ArrayList
        Get
            ' Characteristics that the serializer added to the base list on load go to the setter.
            If mGroupedChildren.Count = 0 AndAlso MyBase.Children.Count > 0 AndAlso TypeOf MyBase.Children(0) Is ExtDrariViaCharacteristic Then
                Dim loaded As ArrayList = MyBase.Children
                MyBase.Children = New ArrayList
                Me.DrariViaCharacteristics = loaded
            End If
            Dim retArray As ArrayList = New ArrayList
            ' With any subgroups present this is a new flattened list, so adding to it or clearing
            ' it leaves the subgroups unchanged. Otherwise the base list itself is returned.
            If Not mGroupedChildren Is Nothing AndAlso mGroupedChildren.Count > 0 Then
                For Each subGroup As ArrayList In mGroupedChildren
                    If Not subGroup Is Nothing Then
                        For i As Integer = 0 To subGroup.Count - 1
                            retArray.Add(subGroup(i))
                        Next
                    End If
                Next
            Else
                retArray = MyBase.Children
            End If

            Return retArray
        End Get
        Set(ByVal value As ArrayList)
            mGroupedChildren.Clear()
            If Not value Is Nothing Then
                For index As Integer = 0 To value.Count - 1
                    Me.AddChild(value.Item(index))
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' The tree and the XML both see the flattened subgroup view, never the base list directly.
    ''' </summary>
    <XmlIgnore()> _
    Public Overrides Property Children() As ArrayList
        Get
            Return DrariViaCharacteristics
        End Get
        Set(ByVal value As ArrayList)
            DrariViaCharacteristics = value
        End Set
    End Property

    Public Overrides Sub AddChild(ByRef child As ExtCADObject)
        Dim icChild As ExtDrariViaCharacteristic = TryCast(child, ExtDrariViaCharacteristic)
        If Not icChild Is Nothing Then
            icChild.Parent = Me
            Dim subGroup As ArrayList
            ' A SubGroup past the end opens empty subgroups up to it, as a subgroup emptied before a
            ' save is not written. A SubGroup of 5 with 2 subgroups lands in a new subgroup 5.
            Do While icChild.SubGroup >= mGroupedChildren.Count
                mGroupedChildren.Add(New ArrayList)
            Loop
            subGroup = mGroupedChildren(icChild.SubGroup)

            Dim subGroupIndex As Integer = subGroup.Add(icChild)
            icChild.SubGroupIndex = subGroupIndex

            ' The first child fixes the type. A child of a different type turns the annotation
            ' into Feature.
            If Type = ExtAttributeType_e.Unassigned Then
                Type = icChild.AttributeType
            ElseIf Type <> icChild.AttributeType Then
                Type = ExtAttributeType_e.Feature
            End If
        Else
            MyBase.AddChild(child)
        End If
    End Sub

    Public Function SubGroupCount() As Integer
        Return mGroupedChildren.Count
    End Function

    ''' <summary>
    ''' A subgroup index outside the range appends a new subgroup. An index at or past the
    ''' subgroup's end appends to that subgroup. A negative index inside a valid subgroup makes
    ''' ArrayList.Insert throw.
    ''' </summary>
    Public Sub InsertChildWithIndex(ByRef child As ExtCADObject, ByVal subgroupIndex As Integer, ByVal index As Integer)
        Dim icChild As ExtDrariViaCharacteristic = TryCast(child, ExtDrariViaCharacteristic)
        If Not icChild Is Nothing Then
            icChild.Parent = Me
            icChild.SubGroup = subgroupIndex
            If subgroupIndex >= 0 AndAlso subgroupIndex < mGroupedChildren.Count Then
                Dim subGroup As ArrayList = mGroupedChildren.Item(subgroupIndex)
                If subGroup Is Nothing Then
                    subGroup = New ArrayList
                    subGroup.Add(icChild)
                Else
                    If index < subGroup.Count Then
                        subGroup.Insert(index, icChild)
                    Else
                        subGroup.Add(icChild)
                    End If
                End If

                mGroupedChildren.Item(subgroupIndex) = subGroup
            Else
                Dim subGroup As New ArrayList
                subGroup.Add(icChild)
                mGroupedChildren.Add(subGroup)
            End If

            'update the subgroup and subgroup index
            For groupIndex As Integer = 0 To mGroupedChildren.Count - 1
                Dim subGroup As ArrayList = mGroupedChildren.Item(groupIndex)
                For listIndex As Integer = 0 To subGroup.Count - 1
                    Dim myChildChar As ExtDrariViaCharacteristic = CType(subGroup.Item(listIndex), ExtDrariViaCharacteristic)
                    myChildChar.SubGroup = groupIndex
                    myChildChar.SubGroupIndex = listIndex
                Next
            Next
        Else
            MyBase.InsertChild(child, index)
        End If
    End Sub

    ''' <summary>
    ''' The second argument is read as a subgroup index, and the child always goes first in that
    ''' subgroup.
    ''' </summary>
    Public Overrides Sub InsertChild(ByRef child As ExtCADObject, ByVal subgroupIndex As Integer)
        InsertChildWithIndex(child, subgroupIndex, 0)
    End Sub

    Public Sub RemoveChildren()
        If Me.Children IsNot Nothing Then
            For Each child As Object In Me.Children
                Dim myChild As ExtDrariViaCharacteristic = CType(child, ExtDrariViaCharacteristic)
                myChild.Parent = Nothing
            Next
            Me.Children.Clear()
        End If

        mGroupedChildren.Clear()
    End Sub

    ''' <summary>
    ''' Searches only the subgroup named by the child's SubGroup. Returns the position within that
    ''' subgroup, or -1 when the child is not found or its SubGroup is out of range.
    ''' </summary>
    Public Overrides Function RemoveChild(ByRef child As ExtCADObject, Optional ByVal clearParentOnlyIfChildFound As Boolean = False) As Integer
        Dim retVal As Integer = -1

        Dim myChildChar As ExtDrariViaCharacteristic = TryCast(child, ExtDrariViaCharacteristic)
        If Not myChildChar Is Nothing Then
            If myChildChar.SubGroup >= 0 AndAlso myChildChar.SubGroup < mGroupedChildren.Count Then
                Dim subGroup As ArrayList = mGroupedChildren.Item(myChildChar.SubGroup)
                Dim result As Integer = subGroup.LastIndexOf(child)
                If result <> -1 Then
                    subGroup.RemoveAt(result)
                    child.Parent = Nothing

                    ' Only the children after the removed one shift down by one. Other subgroups
                    ' keep their numbering.
                    For subIndex As Integer = result To subGroup.Count - 1
                        Dim subChar As ExtDrariViaCharacteristic = CType(subGroup(subIndex), ExtDrariViaCharacteristic)
                        subChar.SubGroupIndex = subChar.SubGroupIndex - 1
                    Next
                End If

                retVal = result
            End If
        Else
            retVal = MyBase.RemoveChild(child, clearParentOnlyIfChildFound)
        End If

        Return retVal
    End Function

    Public Property Type() As ExtAttributeType_e
        Get
            Return mType
        End Get
        Set(ByVal value As ExtAttributeType_e)
            mType = value
        End Set
    End Property

    Public Overrides Sub VirtualTreeGetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeGetCellValueInfo)
        MyBase.VirtualTreeGetCellValue(info)

        Select Case info.Column.Name
            Case TYPE_Field
                info.CellData = mType
        End Select
    End Sub

    Public Overrides Sub VirtualTreeSetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeSetCellValueInfo)
        MyBase.VirtualTreeSetCellValue(info)

        Select Case info.Column.Name
            Case TYPE_Field
                mType = [Enum].Parse(GetType(ExtAttributeType_e), info.NewCellData.ToString)
        End Select

    End Sub

    ''' <summary>
    ''' Grab all characteristics that match a grouping name
    ''' </summary>
    Public Function GetGroupedChildrenWithID(ByVal groupID As Integer) As ArrayList
        Dim groupedChildren As New ArrayList
        If Not Me.Children Is Nothing AndAlso Me.Children.Count > 0 Then
            For Each myChild As ExtDrariViaCharacteristic In Me.Children
                If myChild.SubGroup = groupID Then
                    groupedChildren.Add(myChild)
                End If
            Next
        End If

        Return groupedChildren
    End Function

    ''' <summary>
    ''' Returns the live list, so changes made through it change this annotation.
    ''' </summary>
    Public Function GetGroupedChildren() As List(Of ArrayList)
        Return mGroupedChildren
    End Function

    ''' <summary>
    ''' merge the children passed in or all children if none passed into this annotation. The 
    ''' Occurrence number is set to one. The children parameter will be a subset of the 
    ''' current children. These children will be removed from the current list of child 
    ''' characteristics.
    ''' </summary>
    Public Overloads Sub MergeChildren(ByRef children As List(Of ExtDrariViaCharacteristic))
        If children Is Nothing OrElse children.Count = 0 Then children = Me.Children.Cast(Of ExtDrariViaCharacteristic)().ToList()
        Dim numberOfChildren As Integer = children.Count

        If Not children Is Nothing AndAlso numberOfChildren > 1 Then
            'now remove all but the first child, and set the occurrences to be the number of children merged
            For index As Integer = numberOfChildren - 1 To 1 Step -1
                Dim myCharPtr As ExtCADObject = children.Item(index)
                Me.RemoveChild(myCharPtr, False)
                ExtCADObject.UnLinkChildAndParent(myCharPtr)
            Next index
        End If

        Dim myChar As ExtDrariViaCharacteristic = children(0)
        ' For example, if "7.2" parses to {7, 2}, the merged number becomes "7".
        Dim balloonParts() As Integer = ExtCommonModule.ParseNumberFromString2(myChar.AttributeNumber)
        'the third number is not displayed
        myChar.AttributeNumber = balloonParts(0).ToString
        myChar.AttributeOccurrences = numberOfChildren
        myChar.AttributeOccurrencesReadOnly = False
        myChar.SubGroupIndex = 0
        myChar.IsMergedCharacterstics = True
        myChar.GroupGUID = ""
        myChar.HasSharedBalloon = False
        myChar.Exploded = False
    End Sub

    ''' <summary>
    ''' Copy all children, make each one the same and set the occurrence to be 1 making sure
    ''' to set the read only on each child.
    ''' </summary>
    Public Sub CopyChild(ByRef characteristic As ExtDrariViaCharacteristic, ByVal numberOfCopies As Integer, ByRef groupGUID As String)
        If numberOfCopies > 0 Then
            Dim drariViaCharactersticList As New BindingList(Of ExtDrariViaCharacteristic)
            Dim children As ArrayList = Me.Children
            'there needs to be at least one child before copying can occur
            If Not children Is Nothing AndAlso children.Count > 0 Then
                Dim balloonIndex As Integer = 1
                Dim characteristicToCopy As ExtDrariViaCharacteristic = characteristic

                Dim balloonParts() As Integer = ExtCommonModule.ParseNumberFromString2(characteristicToCopy.AttributeNumber)

                'the first attribute will be read only
                characteristicToCopy.AttributeOccurrences = 1
                characteristicToCopy.AttributeOccurrencesReadOnly = True

                'get a list of children in the same subgroup as the
                '  code will sequence the child from that list
                Dim subGroup As ArrayList = Me.GetGroupedChildrenWithID(characteristicToCopy.SubGroup)

                'if it is the only child, a .1 needs to be appended to it to continue series
                If subGroup.Count = 1 Then
                    characteristicToCopy.AttributeNumber = characteristicToCopy.AttributeNumber & ".1"
                End If

                'get the last characteristic so a starting index can be calculated
                Dim lastChar As ExtDrariViaCharacteristic = subGroup(subGroup.Count - 1)
                balloonParts = ExtCommonModule.ParseNumberFromString2(lastChar.AttributeNumber)
                ' A single-part number such as "7" counts as "7.1", as for the only child above.
                If balloonParts.Length = 1 Then balloonParts = {balloonParts(0), 1}
                ' The last part is the running suffix. For example, if "12.3" parses to {12, 3},
                ' the suffix is 3 and the prefix becomes {12}, so copies are numbered 12.4, 12.5
                ' and so on.
                balloonIndex = balloonParts(balloonParts.Length - 1)

                characteristicToCopy = lastChar

                ReDim Preserve balloonParts(balloonParts.Length - 2)

                Dim obj As ExtDrariViaCharacteristic = characteristicToCopy
                drariViaCharactersticList.Add(obj)

                For copyIndex As Integer = 1 To numberOfCopies
                    ' Each copy is made from the previous copy, not from the original.
                    obj = ExtDrariViaCharacteristic.Copy(obj, True, False)
                    Dim balloonNumber As String = ""
                    For balloonNumberIndex As Integer = 0 To balloonParts.Length - 1
                        If balloonNumberIndex = balloonParts.Length - 1 Then
                            balloonNumber = balloonNumber & balloonParts(balloonNumberIndex) & "." & balloonIndex + 1
                        Else
                            balloonNumber = balloonNumber & balloonParts(balloonNumberIndex) & "."
                        End If
                    Next
                    obj.AttributeNumber = balloonNumber

                    'the balloonguid must be set to "" and not nothing
                    obj.BalloonGUID = ""

                    balloonIndex = balloonIndex + 1
                    characteristicToCopy = obj

                    drariViaCharactersticList.Add(obj)
                Next copyIndex
            End If

            ' Runs even when there are no children. In that case the list passed on is empty.
            groupGUID = ExtDrariViaCharacteristic.Group(drariViaCharactersticList, True)
        End If
    End Sub

    ''' <summary>
    ''' Toggle the selection state of all children
    ''' </summary>
    Public Sub SelectChildren(ByVal selected As Boolean)
        If Not Me.Children Is Nothing And Me.Children.Count > 0 Then
            For Each myChar As ExtDrariViaCharacteristic In Me.Children
                If selected Then
                    myChar.State = ExtCADObjectState.Selected
                Else
                    myChar.State = ExtCADObjectState.NotSelected
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Get the next balloon number from the first selected child of the Annotation
    ''' </summary>
    Public Function GetMajorBalloonNumberNewButNotUsedYet(ByVal ignoreSelectionState As Boolean) As String
        Dim retValue As String = Nothing
        If Not Me.Children Is Nothing And Me.Children.Count > 0 Then
            For Each myChar As ExtDrariViaCharacteristic In Me.Children
                ' Only the first matching child counts. If its number is empty, its backup is used
                ' even when that is also empty, and no later child is tried.
                If ignoreSelectionState OrElse myChar.State = ExtCADObjectState.Selected Then
                    retValue = myChar.AttributeNumber
                    If Not String.IsNullOrEmpty(retValue) Then
                        Exit For
                    End If

                    'if it is a balloon that could not be renumbered, then preserve and honor the backup, in case the user changes their mind
                    retValue = myChar.BackupAttributeNumber
                    Exit For
                End If
            Next
        End If

        If Not String.IsNullOrEmpty(retValue) Then
            retValue = ExtCommonModule.GetNumericPartAsString(retValue, True)
        Else
            retValue = ""
        End If

        Return retValue
    End Function

    Public Function GetMajorBalloonNumber() As String
        Return GetMajorBalloonNumber(False)
    End Function

    ''' <summary>
    ''' Returns "" when no child matches or when both numbers are empty.
    ''' </summary>
    Public Function GetMajorBalloonNumber(ByVal ignoreSelectionState As Boolean) As String
        Dim retValue As String = Nothing
        If Not Me.Children Is Nothing And Me.Children.Count > 0 Then
            For Each myChar As ExtDrariViaCharacteristic In Me.Children
                'YOU WANT TO CHECK FOR MISSING OR SELECTED IN THE CASE THAT THE BALLOON REDO
                If ignoreSelectionState OrElse myChar.State = ExtCADObjectState.Selected OrElse _
                                                        myChar.State = ExtCADObjectState.Missing Then
                    retValue = myChar.AttributeNumber
                    If Not String.IsNullOrEmpty(retValue) Then
                        Exit For
                    End If

                    'if it is a balloon that could not be renumbered, then preserve and honor the backup, in case the user changes their mind
                    retValue = myChar.BackupAttributeNumber
                    Exit For
                End If
            Next
        End If

        If Not String.IsNullOrEmpty(retValue) Then
            retValue = ExtCommonModule.GetNumericPartAsString(retValue, True)
        Else
            retValue = ""
        End If

        Return retValue
    End Function

End Class

End Namespace
