' Holds a view's integer index and its R and Theta values as a node in the CAD object tree. Its
' children are written to and read from XML as ExtCADAnnotation elements, and the index appears as
' an editable column in a DevExpress virtual tree, next to the columns the base class fills.
Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports DevExpress.XtraTreeList.Columns


Namespace Inspection
<ComVisible(False)> _
Public Class ExtView
    Inherits ExtCADObject

    Public Const Index_Field As String = "ViewIndex"
    Private mIndex As Integer = 0
    Private mR As Double = 0
    Private mTheta As Double = 0

    Private Sub New()
    End Sub

    Public Sub New(ByVal parent As ExtCADObject, ByVal viewName As String, ByVal viewID As String, ByVal viewIndex As Integer)
        MyBase.New(parent, viewName, viewID)

        mIndex = viewIndex
    End Sub

    ''' <summary>
    ''' Wraps Children, so the serializer writes the view's child list under the ExtCADAnnotation
    ''' element name and, on load, hands it back through the Children setter.
    ''' </summary>
    <XmlElement(GetType(ExtCADAnnotation), ElementName:="ExtCADAnnotation")> _
    Public Property CADAnnotations() As ArrayList
        Get
            Return Me.Children
        End Get
        Set(ByVal value As ArrayList)
            Me.Children = value
        End Set
    End Property

    Public Property ViewIndex() As Integer
        Get
            Return mIndex
        End Get
        Set(ByVal value As Integer)
            mIndex = value
        End Set
    End Property

    Public Property R() As Double
        Get
            Return mR
        End Get
        Set(ByVal value As Double)
            mR = value
        End Set
    End Property

    Public Property Theta() As Double
        Get
            Return mTheta
        End Get
        Set(ByVal value As Double)
            mTheta = value
        End Set
    End Property


    Public Overrides Sub VirtualTreeGetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeGetCellValueInfo)
        MyBase.VirtualTreeGetCellValue(info)

        Select Case info.Column.Name
            Case Index_Field
                info.CellData = mIndex
        End Select
    End Sub

    Public Overrides Sub VirtualTreeSetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeSetCellValueInfo)
        MyBase.VirtualTreeSetCellValue(info)

        Select Case info.Column.Name
            Case Index_Field
                ' CType converts the edited cell value to an integer and throws if the value
                ' cannot be read as a number.
                mIndex = CType(info.NewCellData, Integer)
        End Select

    End Sub

End Class
End Namespace
