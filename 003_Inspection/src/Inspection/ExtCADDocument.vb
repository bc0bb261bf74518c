' Represents a CAD document node in the inspection tree, holding its path, export path, custom
' properties, referenced models and serialized children (sheets or annotations). From that tree it
' derives a flat list of characteristics ordered by table position. The Characteristics getter
' walks the tree once through FlattenCharacteristics and orders the result with
' SortCharacteristicsByTablePosition. That list stays cached until Refresh empties it. Version
' fields come from the assembly version at construction and steer how annotations are flattened,
' and the tree-list cell handlers expose the path as an editable column.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization
Imports System.ComponentModel

Imports DevExpress.XtraTreeList

Namespace Inspection

<System.Runtime.InteropServices.ComVisible(False)>
Public Class ExtCADDocument
    Inherits ExtCADObject

    ''' <summary>
    ''' Column name matched in the virtual tree cell handlers to read or write mPath.
    ''' </summary>
    Public Const PATH_Field As String = "PATH"

    Private mPath As String
    Private mExportPath As String

    Private mCustomProperties As ExtPropertyCollection

    ''' <summary>
    ''' Public and read/write, so it is serialized along with the document.
    ''' </summary>
    Private mReferencedModels As List(Of ExtCADDocument)
    Private mCharacteristics As BindingList(Of ExtDrariViaCharacteristic)
    ''' <summary>
    ''' Filled as a side effect of FlattenCharacteristics; a HashSet, so a group GUID met on several
    ''' characteristics is stored once.
    ''' </summary>
    Private mGroupedGUIDs As HashSet(Of String)
    ''' <summary>
    ''' This class only creates and exposes this dictionary; nothing here adds entries to it.
    ''' </summary>
    Private mGroupedGUIDCounts As Dictionary(Of String, Integer)
    Private mVersion As String
    Private mMajorVersion As Integer
    ''' <summary>
    ''' Starts True, but the public constructor sets it to False, so only instances made through the
    ''' parameterless constructor keep True.
    ''' </summary>
    Private mRowMoved As Boolean = True
    Private mTreeElements As List(Of String)
    Public Property TreeElements() As List(Of String)
        Get
            Return mTreeElements
        End Get
        Set(value As List(Of String))
            mTreeElements = value
        End Set
    End Property
    ''' <summary>
    ''' Sets no fields, so mMajorVersion stays 0 and the collections stay Nothing until assigned;
    ''' the Characteristics getter creates the collections lazily for that case.
    ''' </summary>
    Protected Sub New()
        'Created for serialization
    End Sub
    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String, Optional ByVal path As String = "")
        MyBase.New(parent, name, guid)
        mPath = path
        ' The version of the assembly containing ExtCADDocument, not of any CAD file; its major
        ' number feeds both the flattening rule and IsOlderThan2023.
        Dim assemblyVersion As Version = GetType(ExtCADDocument).Assembly.GetName().Version
        mVersion = assemblyVersion.ToString()
        mMajorVersion = assemblyVersion.Major
        mReferencedModels = New List(Of ExtCADDocument)
        mCharacteristics = New BindingList(Of ExtDrariViaCharacteristic)
        mGroupedGUIDs = New HashSet(Of String)
        mGroupedGUIDCounts = New Dictionary(Of String, Integer)
        mRowMoved = False

        mTreeElements = New List(Of String)
        ' Computed once here; IsOlderThan2023 has no XmlIgnore, so a stored value survives
        ' serialization while MajorVersion does not.
        If mMajorVersion < 2023 Then
            mIsOlderThan2023 = True
        Else
            mIsOlderThan2023 = False
        End If
    End Sub
    <XmlIgnore()>
    Public Property Version() As String
        Get
            Return mVersion
        End Get
        Set(value As String)
            mVersion = value
        End Set
    End Property
    Public Property Path() As String
        Get
            Return Me.mPath
        End Get
        Set(ByVal value As String)
            Me.mPath = value
        End Set
    End Property
    Public Property ExportPath() As String
        Get
            Return Me.mExportPath
        End Get
        Set(ByVal value As String)
            Me.mExportPath = value
        End Set
    End Property
    Public Property CustomProperties() As ExtPropertyCollection
        Get
            Return Me.mCustomProperties
        End Get
        Set(ByVal value As ExtPropertyCollection)
            Me.mCustomProperties = value
        End Set
    End Property
    Public Property ReferencedModels() As List(Of ExtCADDocument)
        Get
            Return mReferencedModels
        End Get
        Set(value As List(Of ExtCADDocument))
            mReferencedModels = value
        End Set
    End Property
    ''' <summary>
    ''' Empty until Characteristics has been read at least once, since only flattening adds to it.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property GroupGUIDs() As HashSet(Of String)
        Get
            Return mGroupedGUIDs
        End Get
    End Property
    <XmlIgnore()>
    Public ReadOnly Property Characteristics As BindingList(Of ExtDrariViaCharacteristic)
        Get
            ' Guards against Nothing when the instance came from the parameterless constructor.
            If mCharacteristics Is Nothing Then
                mCharacteristics = New BindingList(Of ExtDrariViaCharacteristic)
            End If
            If mGroupedGUIDs Is Nothing Then
                mGroupedGUIDs = New HashSet(Of String)
            End If
            If mGroupedGUIDCounts Is Nothing Then
                mGroupedGUIDCounts = New Dictionary(Of String, Integer)
            End If
            ' A non-empty list is returned as cached; an empty result is rebuilt by walking the
            ' tree on every access.
            If mCharacteristics.Count > 0 Then
                Return mCharacteristics
            End If
            ' Flattening runs before sorting because the sort places items by the IndexInGridView
            ' values already on the collected characteristics.
            FlattenCharacteristics(Me)
            SortCharacteristicsByTablePosition()
            Return mCharacteristics
        End Get
    End Property
    <XmlIgnore()>
    Public Property GroupedGUIDCounts As Dictionary(Of String, Integer)
        Get
            Return mGroupedGUIDCounts
        End Get
        Set(ByVal value As Dictionary(Of String, Integer))
            Me.mGroupedGUIDCounts = value
        End Set
    End Property
    ''' <summary>
    ''' Emptying the list makes the next Characteristics read re-flatten and re-sort;
    ''' GroupedGUIDCounts is left untouched.
    ''' </summary>
    Public Sub Refresh()
        If mCharacteristics IsNot Nothing Then
            mCharacteristics.Clear()
            mGroupedGUIDs.Clear()
        End If
    End Sub

    Public Function GetMinorVersion() As Integer
        ' Assuming mVersion is the version string and it's of the format "x.y.z.w"
        Dim versionParts As String() = mVersion.Split("."c)

        ' Checking if versionParts has all four parts
        If versionParts.Count = 4 Then
            ' Parsing the minor version number
            Dim minorVersionStr As String = versionParts(1)
            Dim minorVersion As Integer
            ' A non-numeric minor part leaves minorVersion at 0, so "2024.x.0.1" returns 0 while
            ' "2024.3.0.1" returns 3.
            Integer.TryParse(minorVersionStr, minorVersion)
            ' Returning the minor version
            Return minorVersion
        End If

        ' Returning -1 if the version string doesn't have four parts
        Return -1
    End Function

    ''' <summary>
    ''' Depth-first walk that appends every characteristic in tree order, so the unsorted list
    ''' follows the document's child order. groupGUID and balloonGUID come only from the direct
    ''' parent, because each call passes its own temporaries to its children rather than what it
    ''' received.
    ''' </summary>
    Protected Sub FlattenCharacteristics(ByRef cadObject As ExtCADObject,
                                         Optional ByVal groupGUID As String = Nothing,
                                         Optional ByVal balloonGUID As String = Nothing,
                                         Optional ByVal assignBalloonGUID As Boolean = True)
        If Not cadObject Is Nothing Then
            If TypeOf cadObject Is ExtDrariViaCharacteristic Then
                ' The same object is added and then modified below, so group and balloon changes
                ' are visible through the list.
                mCharacteristics.Add(CType(cadObject, ExtDrariViaCharacteristic))
                Dim newChar = CType(cadObject, ExtDrariViaCharacteristic)
                If String.IsNullOrEmpty(newChar.GroupGUID) Then
                    If Not String.IsNullOrEmpty(groupGUID) Then
                        ' A characteristic that already has a group GUID keeps it; only ungrouped
                        ' ones adopt the parent's group and are flagged as shared and exploded.
                        newChar.GroupGUID = groupGUID
                        newChar.HasSharedBalloon = True
                        newChar.Exploded = True

                        mGroupedGUIDs.Add(newChar.GroupGUID)
                    End If
                Else
                    mGroupedGUIDs.Add(newChar.GroupGUID)
                End If
                If Not String.IsNullOrEmpty(balloonGUID) Then
                    If assignBalloonGUID Then
                        newChar.BalloonGUID = balloonGUID
                    End If
                End If
            End If

            Dim groupGuid_temp As String = Nothing
            Dim balloonGuid_temp As String = Nothing
            Dim validAnnotation As Boolean = False


            ' Group and balloon propagation only happens when the major version is below 2019;
            ' otherwise every child receives Nothing for both.
            If mMajorVersion < 2019 Then
                If TypeOf cadObject Is ExtCADAnnotation Then
                    Dim cadAnn = CType(cadObject, ExtCADAnnotation)
                    ' A fresh group GUID is made only for annotations with two or more children;
                    ' with one child the balloon may still pass down, but no group is formed.
                    If cadObject.Children.Count > 1 Then
                        groupGuid_temp = System.Guid.NewGuid.ToString()
                    End If
                    If Not String.IsNullOrEmpty(cadAnn.BalloonGUID) Then
                        balloonGuid_temp = cadAnn.BalloonGUID
                        ' The balloon GUID is moved, not copied, from the annotation to its first
                        ' child, so a later re-flatten after Refresh finds it empty and does not
                        ' move it again.
                        cadAnn.BalloonGUID = ""
                        validAnnotation = True
                    End If
                End If
            End If

            Dim count As Integer = 0
            For Each foundCadObject In cadObject.Children
                ' Only the first child (count 0) receives the balloon GUID. For an annotation with
                ' balloon B and three children, all three share the new group GUID, but only the
                ' first gets BalloonGUID B.
                If count > 0 AndAlso validAnnotation <> False Then
                    FlattenCharacteristics(CType(foundCadObject, ExtCADObject), groupGuid_temp, balloonGuid_temp, False)
                Else
                    FlattenCharacteristics(CType(foundCadObject, ExtCADObject), groupGuid_temp, balloonGuid_temp, True)
                End If
                count += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list with each characteristic at slot IndexInGridView, and commits it only if
    ''' no index was negative or beyond the list length; otherwise the current order is kept.
    ''' </summary>
    Public Sub SortCharacteristicsByTablePosition()
        If mCharacteristics.Count > 1 Then

            ' Pre-filled with Nothing so items can be assigned directly to their target slots.
            Dim newBindingList As BindingList(Of ExtDrariViaCharacteristic) = New BindingList(Of ExtDrariViaCharacteristic)()
            For index = 0 To mCharacteristics.Count - 1
                newBindingList.Add(Nothing)
            Next
            Dim charsWithNoTablePosition As List(Of ExtDrariViaCharacteristic) = New List(Of ExtDrariViaCharacteristic)()
            Dim newIndex As Integer = 0
            Dim biggerIndexFound As Boolean = False
            Dim usedIndexes As List(Of Integer) = New List(Of Integer)()
            For Each inspectionChar As ExtDrariViaCharacteristic In mCharacteristics

                ' A negative index abandons the reorder but still renumbers that item; later
                ' negative items keep getting consecutive numbers from newIndex, and later
                ' in-range items are skipped.
                If inspectionChar.IndexInGridView < 0 Then
                    biggerIndexFound = True
                    inspectionChar.IndexInGridView = newIndex
                    newIndex = newIndex + 1
                    Continue For
                End If

                If biggerIndexFound Then
                    Continue For
                End If

                If inspectionChar.IndexInGridView >= newBindingList.Count Then
                    biggerIndexFound = True
                    Continue For
                End If

                ' Duplicates are set aside and placed after the item that first claimed their
                ' index.
                If usedIndexes.Contains(inspectionChar.IndexInGridView) = True Then
                    charsWithNoTablePosition.Add(inspectionChar)
                Else
                    newBindingList(inspectionChar.IndexInGridView) = inspectionChar
                    usedIndexes.Add(inspectionChar.IndexInGridView)
                End If
            Next

            ' Reversed so that repeated inserts at the same position restore the original order.
            ' For indexes 0,0,0 with items A,B,C: A takes slot 0, and C then B are each inserted
            ' at 1, giving A,B,C after each unfilled slot is dropped.
            charsWithNoTablePosition.Reverse()
            For Each x As ExtDrariViaCharacteristic In charsWithNoTablePosition
                newBindingList.Insert(x.IndexInGridView + 1, x)
                ' Each duplicate left one slot unfilled, so dropping the last unfilled slot keeps the
                ' list at its original length.
                Dim emptyIndex As Integer = newBindingList.Count - 1
                ' Scans down from the end for the unfilled slot and stops at index 0.
                Do While emptyIndex > 0 AndAlso newBindingList(emptyIndex) IsNot Nothing
                    emptyIndex -= 1
                Loop
                newBindingList.RemoveAt(emptyIndex)
            Next

            ' Even when the reorder is abandoned, items with a negative index have already been
            ' given new IndexInGridView values above.
            If biggerIndexFound = False Then

                mCharacteristics = newBindingList
            End If
        End If
    End Sub

    ''' <summary>
    ''' These attributes let XML serialization write and read children as ExtSheet or
    ''' ExtCADAnnotation elements.
    ''' </summary>
    <XmlElement(Type:=GetType(ExtSheet))>
    <XmlElement(Type:=GetType(ExtCADAnnotation))>
    Public Overrides Property Children() As ArrayList
        Get
            Return MyBase.Children
        End Get
        Set(value As ArrayList)
            MyBase.Children = value
        End Set
    End Property
    <XmlIgnore()>
    Public Property MajorVersion() As Integer
        Get
            Return mMajorVersion
        End Get
        Set(value As Integer)
            mMajorVersion = value
        End Set
    End Property

    Private mIsOlderThan2023 As Boolean
    Public Property IsOlderThan2023() As Boolean
        Get
            Return mIsOlderThan2023
        End Get
        Set(ByVal value As Boolean)
            mIsOlderThan2023 = value
        End Set
    End Property

    Public Property RowMoved() As Boolean
        Get
            Return mRowMoved
        End Get
        Set(ByVal value As Boolean)
            mRowMoved = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True on the first non-empty BalloonGUID it meets. It checks each top-level
    ''' annotation, each annotation directly on a sheet and its characteristics, and the annotations
    ''' inside each sheet view.
    ''' </summary>
    Public Function HasBalloonedCADAnnotations() As Boolean
        Dim hasAnnotations As Boolean = False


        If Me.Children IsNot Nothing Then

            If Me.Children.Count > 0 Then
                For Each extObject As ExtCADObject In Me.Children
                    Dim sheet As ExtSheet = TryCast(extObject, ExtSheet)
                    If sheet IsNot Nothing Then
                        If sheet.Views IsNot Nothing Then
                            If sheet.Views.Count > 0 Then
                                For Each view As ExtCADObject In sheet.Views
                                    If TypeOf view Is ExtCADAnnotation Then
                                        Dim sheetAnn As ExtCADAnnotation = CType(view, ExtCADAnnotation)
                                        If Not String.IsNullOrEmpty(sheetAnn.BalloonGUID) Then
                                            hasAnnotations = True
                                            Return hasAnnotations
                                        End If

                                        If sheetAnn.DrariViaCharacteristics IsNot Nothing Then
                                            For Each chars As ExtDrariViaCharacteristic In sheetAnn.DrariViaCharacteristics
                                                If Not String.IsNullOrEmpty(chars.BalloonGUID) Then
                                                    hasAnnotations = True
                                                    Return hasAnnotations
                                                End If
                                            Next
                                        End If

                                    Else


                                        ' Any sheet entry that is not an annotation is taken to be
                                        ' an ExtView.
                                        Dim sheetView As ExtView = CType(view, ExtView)
                                        If sheetView.CADAnnotations IsNot Nothing Then
                                            If sheetView.CADAnnotations.Count > 0 Then
                                                For Each cadAnno As ExtCADAnnotation In sheetView.CADAnnotations
                                                    If Not String.IsNullOrEmpty(cadAnno.BalloonGUID) Then
                                                        hasAnnotations = True
                                                        Return hasAnnotations
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Else
                        Dim annot As ExtCADAnnotation = TryCast(extObject, ExtCADAnnotation)
                        If annot IsNot Nothing Then
                            If Not String.IsNullOrEmpty(annot.BalloonGUID) Then
                                hasAnnotations = True
                                Return hasAnnotations
                            End If
                        End If
                    End If
                Next
            End If
        End If
        Return hasAnnotations
    End Function

    ''' <summary>
    ''' The base handles its own columns first, and this handler adds only the PATH column.
    ''' </summary>
    Public Overrides Sub VirtualTreeGetCellValue(ByVal info As VirtualTreeGetCellValueInfo)
        MyBase.VirtualTreeGetCellValue(info)
        Dim fieldName = info.Column.Name
        Select Case fieldName
            Case PATH_Field
                info.CellData = mPath
        End Select
    End Sub
    Public Overrides Sub VirtualTreeSetCellValue(ByVal info As VirtualTreeSetCellValueInfo)
        MyBase.VirtualTreeSetCellValue(info)
        Dim fieldName = info.Column.Name
        Select Case fieldName
            Case PATH_Field
                ' The new cell value is stored as its string form.
                mPath = info.NewCellData.ToString
        End Select
    End Sub
    ''' <summary>
    ''' Drops entries that are Nothing or whose Parent is Nothing, meaning they are no longer linked
    ''' into the tree.
    ''' </summary>
    Public Sub RemoveUnlinkCharFromDataSource()

        ' Iterates from the end so RemoveAt does not shift items that have not been visited yet.
        For i As Integer = mCharacteristics.Count - 1 To 0 Step -1

            Dim drariViaCharacteristic = mCharacteristics.Item(i)
            If drariViaCharacteristic Is Nothing Then
                mCharacteristics.RemoveAt(i)
                Continue For
            End If

            If drariViaCharacteristic.Parent Is Nothing Then
                mCharacteristics.RemoveAt(i)
                Continue For
            End If

        Next
    End Sub

End Class
End Namespace
