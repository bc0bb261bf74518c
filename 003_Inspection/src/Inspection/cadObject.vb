' Models inspection objects built on ExtCADObject and its relatives: objects that carry a balloon,
' drawing and part documents whose Sheets or CADAnnotations just rename the inherited Children
' list, and characteristic kinds that differ mainly in the AttributeType their constructors set.
' ExtCADObjectSorter is an IComparer handed to a sort. Its mode picks clockwise or
' counterclockwise rules. It orders sheets by SheetIndex, views and characteristics by Theta then
' R, and annotations by their first child characteristic. ExtPropertyCollection holds ExtProperty
' records, can keep control names unique, finds entries by name, configuration and source, and
' round-trips itself as XML text through XmlSerializer.
Imports System.Xml
Imports Inspection
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Namespace Inspection
''' <summary>
''' Adds balloon bookkeeping to a CAD object: the balloon's GUID, a pending balloon number, and
''' flags for shared balloons, merged characteristics and ungrouping. Only ClearBalloonInformation
''' acts on these values; the rest is plain storage.
''' </summary>
<ComVisible(False)> _
Public Class ExtBalloonedCADObject
    Inherits ExtCADObject

#Region "Member variables"
    Protected mBalloonGUID As String = ""
    Protected mNewBalloonIndex As Integer = 0
    Protected mHasSharedBalloon As Boolean = False
    Protected mIsMergedCharacterstics As Boolean = False
    ''' <summary>
    ''' One-shot flag that ClearBalloonInformation reads and then resets; set it before clearing to
    ''' keep NewBalloonIndex.
    ''' </summary>
    Private mIsMarkedForUngrouping As Boolean = False
#End Region

#Region "Constructors"
    Sub New()
        MyBase.new()
        Me.mBalloonGUID = ""
    End Sub

    ''' <summary>
    ''' balloonGUID defaults to the same empty value that the parameterless constructor and
    ''' ClearBalloonInformation assign.
    ''' </summary>
    Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String, Optional ByVal balloonGUID As String = "")
        MyBase.New(parent, name, guid)
        Me.mBalloonGUID = balloonGUID
    End Sub
#End Region

#Region "Public properties"
    Public Property BalloonGUID() As String
        Get
            Return Me.mBalloonGUID
        End Get
        Set(ByVal Value As String)
            Me.mBalloonGUID = Value
        End Set
    End Property

    Public Property NewBalloonIndex() As Integer
        Get
            Return mNewBalloonIndex
        End Get
        Set(ByVal value As Integer)
            mNewBalloonIndex = value
        End Set
    End Property

    Public Property HasSharedBalloon() As Boolean
        Get
            Return mHasSharedBalloon
        End Get
        Set(ByVal value As Boolean)
            mHasSharedBalloon = value
        End Set
    End Property

    Public Property IsMergedCharacterstics() As Boolean
        Get
            Return mIsMergedCharacterstics
        End Get
        Set(ByVal value As Boolean)
            mIsMergedCharacterstics = value
        End Set
    End Property

    Public Property IsMarkedForUngrouping() As Boolean
        Get
            Return mIsMarkedForUngrouping
        End Get
        Set(ByVal value As Boolean)
            mIsMarkedForUngrouping = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Always empties BalloonGUID. The ungrouping flag is consumed here, so a second call without
    ''' re-marking zeroes the index. Example: index 5 marked for ungrouping is still 5 after the
    ''' first call and 0 after the next.
    ''' </summary>
    Public Sub ClearBalloonInformation()
        BalloonGUID = ""
        'Keep the balloon number when we are ungrouping balloons
        If Not IsMarkedForUngrouping Then
            NewBalloonIndex = 0
        Else
            IsMarkedForUngrouping = False
        End If
    End Sub
End Class

''' <summary>
''' Drawing document whose sheets are the inherited Children list; the private parameterless
''' constructor leaves only the parented one for outside callers.
''' </summary>
<ComVisible(False)> _
Public Class ExtCADDrawing
    Inherits ExtCADDocument
#Region "Constructors"
    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String, Optional ByVal path As String = "")
        MyBase.New(parent, name, guid, path)
    End Sub
#End Region

#Region "Public properties"
    ''' <summary>
    ''' Sheets and Children read and write the same ArrayList. XmlIgnore keeps the serializer from
    ''' handling the list a second time under this name.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Sheets() As ArrayList
        Get
            Return Children
        End Get
        Set(ByVal Value As ArrayList)
            Children = Value
        End Set
    End Property
#End Region

End Class ' ExtCADDrawing

''' <summary>
''' Comparer for sorting mixed CAD objects. Pairs it has no rule for compare equal (0), so the sort
''' decides their relative order. Examples are a sheet against a view, or any pair when the mode is
''' None.
''' </summary>
Public Class ExtCADObjectSorter
    Implements System.Collections.IComparer

    Private mSortMode As ExtAttributeSort_e = ExtAttributeSort_e.None

    Public Sub New(ByVal sortMode As ExtAttributeSort_e)
        mSortMode = sortMode
    End Sub

    ''' <summary>
    ''' Dispatches on the mode given at construction; modes other than Clockwise and
    ''' Counterclockwise fall through with 0.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Assume they are equal.
        Dim retval As Integer = 0

        Select Case mSortMode
            Case ExtAttributeSort_e.Clockwise
                retval = CompareClockWise(x, y)
            Case ExtAttributeSort_e.Counterclockwise
                retval = CompareCounterClockWise(x, y)
        End Select

        Return retval
    End Function

    ''' <summary>
    ''' A real comparison needs both objects non-null and of the same kind. In either mode an
    ''' annotation sorts before a view (-1 when x is the annotation). Every other mixed or null pair
    ''' returns 0.
    ''' </summary>
    Private Function CompareClockWise(ByRef x As Object, ByRef y As Object)
        Dim retval As Integer = 0

        If (Not x Is Nothing) AndAlso (Not y Is Nothing) Then
            If (TypeOf x Is ExtSheet) AndAlso (TypeOf y Is ExtSheet) Then
                retval = Me.CompareSheets(CType(x, ExtSheet), CType(y, ExtSheet))
            ElseIf (TypeOf x Is ExtView) AndAlso (TypeOf y Is ExtView) Then
                retval = Me.CompareViewsClockwise(CType(x, ExtView), CType(y, ExtView))
            ElseIf (TypeOf x Is ExtCADAnnotation) AndAlso (TypeOf y Is ExtCADAnnotation) Then
                retval = Me.CompareCADAnnotationsClockwise(CType(x, ExtCADAnnotation), CType(y, ExtCADAnnotation))
            ElseIf (TypeOf x Is ExtDrariViaCharacteristic) AndAlso (TypeOf y Is ExtDrariViaCharacteristic) Then
                retval = CompareCharacteristicsClockwise(CType(x, ExtDrariViaCharacteristic), CType(y, ExtDrariViaCharacteristic))
            ElseIf (TypeOf x Is ExtCADAnnotation) AndAlso (TypeOf y Is ExtView) Then
                retval = -1
            ElseIf TypeOf x Is ExtView AndAlso TypeOf y Is ExtCADAnnotation Then
                retval = 1
            End If
        End If

        Return retval
    End Function


    ''' <summary>
    ''' Mirrors CompareClockWise branch for branch and differs only in the per-kind functions it
    ''' calls, so a new kind must be added to both.
    ''' </summary>
    Private Function CompareCounterClockWise(ByRef x As Object, ByRef y As Object)
        Dim retval As Integer = 0

        If (Not x Is Nothing) AndAlso (Not y Is Nothing) Then
            If (TypeOf x Is ExtSheet) AndAlso (TypeOf y Is ExtSheet) Then
                retval = Me.CompareSheets(CType(x, ExtSheet), CType(y, ExtSheet))
            ElseIf (TypeOf x Is ExtView) AndAlso (TypeOf y Is ExtView) Then
                retval = Me.CompareViewsCounterClockwise(CType(x, ExtView), CType(y, ExtView))
            ElseIf (TypeOf x Is ExtCADAnnotation) AndAlso (TypeOf y Is ExtCADAnnotation) Then
                retval = Me.CompareCADAnnotationsCounterClockwise(CType(x, ExtCADAnnotation), CType(y, ExtCADAnnotation))
            ElseIf (TypeOf x Is ExtDrariViaCharacteristic) AndAlso (TypeOf y Is ExtDrariViaCharacteristic) Then
                retval = CompareCharacteristicsCounterClockwise(CType(x, ExtDrariViaCharacteristic), CType(y, ExtDrariViaCharacteristic))
            ElseIf (TypeOf x Is ExtCADAnnotation) AndAlso (TypeOf y Is ExtView) Then
                retval = -1
            ElseIf TypeOf x Is ExtView AndAlso TypeOf y Is ExtCADAnnotation Then
                retval = 1
            End If
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Smaller Theta first, and for equal Theta the larger R first. Example: Theta 10 against 40
    ''' gives -1, so the 10 view leads. Theta 20 with R 5 against Theta 20 with R 8 gives 1, so the
    ''' R 8 view leads.
    ''' </summary>
    Private Function CompareViewsCounterClockwise(ByRef x As ExtView, ByRef y As ExtView) As Integer
        Dim retval As Integer = 0

        If x.Theta < y.Theta Then
            retval = -1
        ElseIf x.Theta > y.Theta Then
            retval = 1
        ElseIf x.R > y.R Then
            retval = -1
        ElseIf x.R < y.R Then
            retval = 1
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Compares annotations through their first child characteristics. In this mode the higher
    ''' ViewIndex sorts first (x at 2, y at 1 gives -1), and equal indices fall back to the
    ''' characteristics' Theta and R. If either annotation has no first child, the pair counts as
    ''' equal.
    ''' </summary>
    Private Function CompareCADAnnotationsCounterClockwise(ByRef x As ExtCADAnnotation, ByRef y As ExtCADAnnotation) As Integer
        Dim retval As Integer = 0

        Dim chx As ExtDrariViaCharacteristic = ExtCADObject.GetFirstChild(x)
        Dim chy As ExtDrariViaCharacteristic = ExtCADObject.GetFirstChild(y)

        If (Not chx Is Nothing) AndAlso (Not chy Is Nothing) Then
            If chx.ViewIndex < chy.ViewIndex Then
                retval = 1
            ElseIf chx.ViewIndex > chy.ViewIndex Then
                retval = -1
            ElseIf (Not chx Is Nothing) AndAlso (Not chy Is Nothing) Then
                retval = CompareCharacteristicsCounterClockwise(chx, chy)
            End If
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Same Theta-then-R rule as CompareViewsCounterClockwise, applied to characteristics.
    ''' </summary>
    Private Function CompareCharacteristicsCounterClockwise(ByRef x As ExtDrariViaCharacteristic, ByRef y As ExtDrariViaCharacteristic)
        Dim retval As Integer = 0

        If x.Theta < y.Theta Then
            retval = -1
        ElseIf x.Theta > y.Theta Then
            retval = 1
        ElseIf x.R > y.R Then
            retval = -1
        ElseIf x.R < y.R Then
            retval = 1
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Clockwise reverses only the Theta test, so larger Theta comes first: x = 30, y = 90 returns
    ''' 1, putting 90 ahead. The R tie-break is unchanged, larger R first, as in the
    ''' counterclockwise rule.
    ''' </summary>
    Private Function CompareViewsClockwise(ByRef x As ExtView, ByRef y As ExtView) As Integer
        Dim retval As Integer = 0

        If x.Theta < y.Theta Then
            retval = 1
        ElseIf x.Theta > y.Theta Then
            retval = -1
        ElseIf x.R > y.R Then
            retval = -1
        ElseIf x.R < y.R Then
            retval = 1
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Clockwise counterpart: lower ViewIndex first (x at 1, y at 2 gives -1), then
    ''' CompareCharacteristicsClockwise when the indices are equal. A missing first child on either
    ''' side yields 0.
    ''' </summary>
    Private Function CompareCADAnnotationsClockwise(ByRef x As ExtCADAnnotation, ByRef y As ExtCADAnnotation) As Integer
        Dim retval As Integer = 0

        Dim chx As ExtDrariViaCharacteristic = ExtCADObject.GetFirstChild(x)
        Dim chy As ExtDrariViaCharacteristic = ExtCADObject.GetFirstChild(y)

        If (Not chx Is Nothing) AndAlso (Not chy Is Nothing) Then
            If chx.ViewIndex < chy.ViewIndex Then
                retval = -1
            ElseIf chx.ViewIndex > chy.ViewIndex Then
                retval = 1
            ElseIf (Not chx Is Nothing) AndAlso (Not chy Is Nothing) Then
                retval = CompareCharacteristicsClockwise(chx, chy)
            End If
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Larger Theta first, then larger R first, matching CompareViewsClockwise.
    ''' </summary>
    Private Function CompareCharacteristicsClockwise(ByRef x As ExtDrariViaCharacteristic, ByRef y As ExtDrariViaCharacteristic)
        Dim retval As Integer = 0

        If x.Theta < y.Theta Then
            retval = 1
        ElseIf x.Theta > y.Theta Then
            retval = -1
        ElseIf x.R > y.R Then
            retval = -1
        ElseIf x.R < y.R Then
            retval = 1
        End If

        Return retval
    End Function


    ''' <summary>
    ''' Ascending SheetIndex; both dispatchers call this, so sheet order is the same in either mode.
    ''' </summary>
    Private Function CompareSheets(ByRef x As ExtSheet, ByRef y As ExtSheet) As Integer
        Dim retval As Integer = 0

        If x.SheetIndex > y.SheetIndex Then
            retval = 1
        ElseIf x.SheetIndex < y.SheetIndex Then
            retval = -1
        End If

        Return retval
    End Function

End Class

''' <summary>
''' Part document whose annotations are the inherited Children list.
''' </summary>
<ComVisible(False)> _
Public Class ExtCADPart
    Inherits ExtCADDocument

#Region "Constructors"
    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String, Optional ByVal path As String = "")
        MyBase.New(parent, name, guid, path)
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' CADAnnotations is the same ArrayList as Children, hidden from XmlSerializer just like
    ''' ExtCADDrawing.Sheets.
    ''' </summary>
    <XmlIgnore()> _
    Public Property CADAnnotations() As ArrayList
        Get
            Return MyBase.Children
        End Get
        Set(ByVal value As ArrayList)
            MyBase.Children = value
        End Set
    End Property

#End Region

End Class ' ExtCADPart

''' <summary>
''' Hole-callout characteristic that also stores the full callout text and the row and column
''' numbers in AnnotRowNum and AnnotColNum. Every constructor sets AttributeType to HoleCallout.
''' </summary>
<ComVisible(False)> _
Public Class ExtHoleCallout
    Inherits ExtDrariViaCharacteristic

    Private mAnnotRowNum As Integer = 0
    Private mAnnotColNum As Integer = 0
    Private mFullCallOutText As String = ""

    Public Sub New()
        ' The parameterless form has no parent and an empty name and GUID.
        MyBase.New(Nothing, "", "")
        MyBase.AttributeType = ExtAttributeType_e.HoleCallout

    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String)
        MyBase.New(parent, name, guid)
        Me.Name = name
        MyBase.AttributeType = ExtAttributeType_e.HoleCallout
    End Sub

    ''' <summary>
    ''' Chains through the three-argument constructor, so Name and AttributeType are already set
    ''' when InHoleTable is stored.
    ''' </summary>
    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String, ByVal inHoleTable As Boolean)
        Me.New(parent, name, guid)
        MyBase.InHoleTable = inHoleTable
    End Sub

    Public Property fullCallOutText As String
        Get
            Return mFullCallOutText
        End Get
        Set(ByVal Value As String)
            mFullCallOutText = Value
        End Set
    End Property

    Public Property AnnotRowNum As Integer
        Get
            Return mAnnotRowNum
        End Get
        Set(ByVal value As Integer)
            mAnnotRowNum = value
        End Set
    End Property

    Public Property AnnotColNum As Integer
        Get
            Return mAnnotColNum
        End Get
        Set(ByVal value As Integer)
            mAnnotColNum = value
        End Set
    End Property

End Class

''' <summary>
''' Hole-table annotation built on ExtDimension; both constructors tag it as HoleTable and it adds
''' no state of its own.
''' </summary>
<ComVisible(False)> _
Public Class ExtHoleTableAnnotation
    Inherits ExtDimension
    Public Sub New()
        MyBase.New(Nothing, "", "")
        MyBase.AttributeType = ExtAttributeType_e.HoleTable

    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String)
        MyBase.New(parent, name, guid)
        Me.Name = name
        MyBase.AttributeType = ExtAttributeType_e.HoleTable
    End Sub
End Class

<ComVisible(False)> _
Public Class ExtNote
    Inherits ExtDrariViaCharacteristic

    Public Sub New()
        MyBase.New(Nothing, "", "")
        MyBase.AttributeType = ExtAttributeType_e.Note

    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal name As String, ByVal guid As String)
        MyBase.New(parent, name, guid)
        Me.Name = name
        MyBase.AttributeType = ExtAttributeType_e.Note
        ' Only the parented constructor makes occurrences read-only. A note built with the
        ' parameterless constructor keeps the base class's setting.
        MyBase.AttributeOccurrencesReadOnly = True
    End Sub

End Class ' ExtNote

''' <summary>
''' Name/value record with a configuration, a source enum and the name of the control it belongs to.
''' prop_type, source and configuration are public fields, so XmlSerializer writes them alongside
''' the public properties.
''' </summary>
<ComVisible(False)> _
Public Class ExtProperty
    Private mName As String
    Private mValue As String
    Public prop_type As String
    Public source As String
    ''' <summary>
    ''' Find and FindIndex call Equals on this field, so it must be non-null for every item they
    ''' check before reaching a match.
    ''' </summary>
    Public configuration As String
    Private mPropertySource As propertySource_e
    Private mControlName As String

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return mValue
        End Get
        Set(ByVal Value As String)
            mValue = Value
        End Set
    End Property

    Public Property PropertySource() As propertySource_e
        Get
            Return mPropertySource
        End Get
        Set(ByVal Value As propertySource_e)
            mPropertySource = Value
        End Set
    End Property

    Public Property ControlName() As String
        Get
            Return mControlName
        End Get
        Set(ByVal value As String)
            mControlName = value
        End Set
    End Property

End Class ' ExtProperty

''' <summary>
''' Typed list over CollectionBase. XmlSerializer uses the integer Default Item and Add to write and
''' rebuild the list, so their signatures must stay as they are.
''' </summary>
<ComVisible(False)> _
Public Class ExtPropertyCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal index As Integer) As ExtProperty
        Get
            Return DirectCast(List(index), ExtProperty)
        End Get
        Set(ByVal Value As ExtProperty)
            List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Walks from the end so RemoveAt never shifts an index still to be visited. Every match is
    ''' removed, and a name with no matches leaves the list unchanged.
    ''' </summary>
    Public Sub RemoveAllWithControlName(ByVal controlName As String)
        For i As Integer = List.Count - 1 To 0 Step -1
            If DirectCast(List(i), ExtProperty).ControlName = controlName Then
                List.RemoveAt(i)
            End If
        Next
    End Sub

    Public Function Add(ByVal Item As ExtProperty) As Integer
        'Add to the internal ArrayList
        Return List.Add(Item)
    End Function

    ''' <summary>
    ''' Replaces at most one earlier item with the same ControlName, then appends the new item and
    ''' returns its index. Remove inside For Each works only because Exit For follows at once;
    ''' continuing the loop would make the enumerator throw. Example: A(c1), B(c2) plus a new C(c1)
    ''' gives B, C and returns 1.
    ''' </summary>
    Public Function AddWithUniqueControlName(ByVal Item As ExtProperty) As Integer
        'First remove the one with the same control name. There can be only one
        For Each extProp As ExtProperty In List
            If Item.ControlName = extProp.ControlName Then
                List.Remove(extProp)
                Exit For
            End If
        Next

        'Now add to the internal ArrayList
        Return List.Add(Item)
    End Function

    ''' <summary>
    ''' Linear search for the first item whose Name, configuration and PropertySource all match,
    ''' comparing strings ordinally and case-sensitively. Returns Nothing when there is no match or
    ''' the list is empty.
    ''' </summary>
    Public Function Find(ByVal propName As String, ByVal configName As String, ByVal propSource As propertySource_e) As ExtProperty
        Dim extProp_ As ExtProperty = Nothing

        If Not List Is Nothing AndAlso List.Count > 0 Then
            Dim extProp As ExtProperty
            For Each extProp In List
                If extProp.Name.Equals(propName) AndAlso extProp.configuration.Equals(configName) AndAlso extProp.PropertySource = propSource Then
                    extProp_ = extProp
                    Exit For
                End If
            Next
        End If

        Return extProp_
    End Function

    ''' <summary>
    ''' Same match rule as Find but returns the position, or -1 when nothing matches, so the result
    ''' fits Item or List.RemoveAt.
    ''' </summary>
    Public Function FindIndex(ByVal propName As String, ByVal configName As String, ByVal propSource As propertySource_e) As Integer
        Dim ind As Integer = -1

        If Not List Is Nothing AndAlso List.Count > 0 Then
            For i As Integer = 0 To List.Count - 1
                Dim extProp As ExtProperty = DirectCast(List(i), ExtProperty)
                If extProp.Name.Equals(propName) AndAlso extProp.configuration.Equals(configName) AndAlso extProp.PropertySource = propSource Then
                    ind = i
                    Exit For
                End If
            Next
        End If

        Return ind
    End Function

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Serializes the collection passed in, not Me; the instance only gives access to the method.
    ''' On success the XML text goes into strPropertyCollection and True is returned. On any
    ''' exception a message box shows it and False comes back; if Serialize fails, the by-reference
    ''' string keeps its old value.
    ''' </summary>
    Public Function SerializeObject(ByRef strPropertyCollection As String, ByVal PropertyCollection As ExtPropertyCollection) As Boolean
        Dim retval As Boolean

        Try
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(ExtPropertyCollection))

            Dim writer As New System.IO.StringWriter()
            serializer.Serialize(writer, PropertyCollection)
            strPropertyCollection = ""
            strPropertyCollection = writer.ToString()
            writer.Close()
            retval = True
        Catch ex As Exception
            MsgBox(ex.ToString)
            retval = False
        End Try

        Return retval
    End Function

    ''' <summary>
    ''' Same as the other overload but serializes this instance.
    ''' </summary>
    Public Function SerializeObject(ByRef strPropertyCollection As String) As Boolean
        Dim retval As Boolean

        Try
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(ExtPropertyCollection))

            Dim writer As New System.IO.StringWriter()
            serializer.Serialize(writer, Me)
            strPropertyCollection = ""
            strPropertyCollection = writer.ToString()
            writer.Close()
            retval = True
        Catch ex As Exception
            MsgBox(ex.ToString)
            retval = False
        End Try

        Return retval
    End Function

    ''' <summary>
    ''' Inverse of SerializeObject: parses XML text whose root is an ExtPropertyCollection.
    ''' Malformed or mismatched input shows a message box and returns Nothing, so callers must check
    ''' for Nothing before use.
    ''' </summary>
    Public Shared Function DeserializeObject(ByVal strAttributesCollection As String) As ExtPropertyCollection
        Dim PropertyCollection As ExtPropertyCollection = Nothing

        Try
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(ExtPropertyCollection))
            Dim reader As New System.IO.StringReader(strAttributesCollection)
            PropertyCollection = CType(serializer.Deserialize(reader), ExtPropertyCollection)
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return PropertyCollection
    End Function
End Class ' ExtPropertyCollection

''' <summary>
''' Surface-finish characteristic. Only the parented constructor also sets SubType to Roughness, and
''' that parent must be an ExtCADAnnotation.
''' </summary>
<ComVisible(False)> _
Public Class ExtSurfaceFinish
    Inherits ExtDrariViaCharacteristic

    Public Sub New()
        MyBase.New(Nothing, "", "")
        MyBase.AttributeType = ExtAttributeType_e.SurfaceFinishSymbol

    End Sub

    Public Sub New(ByVal parent As ExtCADAnnotation, ByVal name As String, ByVal guid As String)
        MyBase.New(parent, name, guid)
        Me.Name = name
        MyBase.AttributeType = ExtAttributeType_e.SurfaceFinishSymbol
        MyBase.SubType = ExtAttributeSubType_e.Roughness
    End Sub
End Class ' ExtSurfaceFinish

''' <summary>
''' Weld-symbol characteristic; like ExtSurfaceFinish it accepts only an ExtCADAnnotation as parent
''' and adds no state.
''' </summary>
<ComVisible(False)> _
Public Class ExtWeld
    Inherits ExtDrariViaCharacteristic

    Public Sub New()
        MyBase.New(Nothing, "", "")
        MyBase.AttributeType = ExtAttributeType_e.WeldSymbol
    End Sub

    Public Sub New(ByVal parent As ExtCADAnnotation, ByVal name As String, ByVal guid As String)
        MyBase.New(parent, name, guid)
        Me.Name = name
        MyBase.AttributeType = ExtAttributeType_e.WeldSymbol
    End Sub
End Class ' ExtWeld

End Namespace
