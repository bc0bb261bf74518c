' Stand-in for the commercial DevExpress suite, which no registry serves: the XtraLayout types that
' part 003 uses. A LayoutControl is a plain panel holding its controls where the designer puts
' them; the layout groups and items only hold their values. Written from the callers.
Imports System.ComponentModel

Namespace DevExpress.XtraLayout
    ''' <summary>
    ''' Imitates the XtraLayout types as holders of settings only: the LayoutControl is a plain
    ''' Panel that leaves its child controls wherever they are placed. Groups and items store their
    ''' values but arrange nothing, unlike DevExpress, where the LayoutControl sizes and positions
    ''' controls from its item tree.
    ''' </summary>
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class LayoutOptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
    End Class

    Public Class LayoutOptionsItemText
        Public Property TextToControlDistance As Integer
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Public Property Root As LayoutControlGroup
        Public ReadOnly Property OptionsView As New LayoutOptionsView

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property Text As String
        Public Property TextVisible As Boolean = True
        Public Property CustomizationFormText As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextSize As Size
        Public Property TextToControlDistance As Integer
        Public Property TextLocation As DevExpress.Utils.Locations
        Public Property AllowHotTrack As Boolean = True
        Public Property Padding As DevExpress.XtraLayout.Utils.Padding
        Public Property Spacing As DevExpress.XtraLayout.Utils.Padding

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Public Property Control As Control
        Public Property ControlAlignment As ContentAlignment
        Public Property FillControlToClientArea As Boolean = True
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutItemCollection
        Inherits List(Of BaseLayoutItem)
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As New LayoutItemCollection
        Public Property DefaultLayoutType As DevExpress.XtraLayout.Utils.LayoutType
        Public Property EnableIndentsWithoutBorders As DevExpress.Utils.DefaultBoolean
        Public Property GroupBordersVisible As Boolean = True
        Public Property BackgroundImageLayout As ImageLayout
        Public ReadOnly Property OptionsItemText As New LayoutOptionsItemText
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutType
        Horizontal
        Vertical
    End Enum

    Public Structure Padding
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub

        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure
End Namespace
