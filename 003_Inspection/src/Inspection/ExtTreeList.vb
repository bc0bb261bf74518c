' Supplies a DevExpress tree list whose row layout comes from MyTreeListViewInfo. ExtTreeList
' overrides CreateViewInfo to install that view info, which merges the cells of rows that are not
' characteristics and gives focused parent rows the focused look.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports DevExpress.XtraTreeList.ViewInfo
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors.ViewInfo

Namespace Inspection
<ComVisibleAttribute(False)>
Public Class ExtTreeList
    Inherits DevExpress.XtraTreeList.TreeList

    Public Sub New()

    End Sub

    Protected Overrides Function CreateViewInfo() As DevExpress.XtraTreeList.ViewInfo.TreeListViewInfo
        Return New MyTreeListViewInfo(Me)
    End Function
End Class

Public Class MyTreeListViewInfo
    Inherits DevExpress.XtraTreeList.ViewInfo.TreeListViewInfo

    Public Sub New(ByVal treeList As DevExpress.XtraTreeList.TreeList)
        MyBase.New(treeList)
    End Sub
    ''' <summary>
    ''' Rows whose record is an ExtDrariViaCharacteristic keep the normal per-column layout. Every
    ''' other row loses its vertical grid lines, and its cells are merged into one. The CType throws
    ''' if a record is not an ExtCADObject.
    ''' </summary>
    Protected Overrides Sub CalcRowCellsInfo(ByVal ri As DevExpress.XtraTreeList.ViewInfo.RowInfo)
        MyBase.CalcRowCellsInfo(ri)
        Dim node As ExtCADObject = CType(TreeList.GetDataRecordByNode(ri.Node), ExtCADObject)
        If TypeOf node Is ExtDrariViaCharacteristic Then
            Exit Sub
        End If
        ' Walks backwards so RemoveAt does not shift lines that have not been checked yet.
        For i As Integer = ri.Lines.Count - 1 To 0 Step -1
            If IsVerticalLine(ri.Lines(i)) Then
                ri.Lines.RemoveAt(i)
            End If
        Next i
        If ri.Cells.Count > 1 Then
            Dim first As CellInfo = ri.Cells(0)
            Dim last As CellInfo = ri.Cells(ri.Cells.Count - 1)
            ' Spans from the first cell's left edge to the last cell's right edge: a first cell at
            ' x=10 and a last cell ending at x=210 give width 200. Inflate(-1, -1) then trims 1
            ' pixel per side, leaving x=11 and width 198.
            Dim r As New Rectangle(first.Bounds.Location, New Size(last.Bounds.Right - first.Bounds.Left, first.Bounds.Height))
            first.CalcViewInfo(GInfo.Cache, Point.Empty)
            r.Inflate(-1, -1)
            first.EditorViewInfo.Bounds = r
            ' Only the first cell remains, so its editor draws its value across the whole row.
            ri.Cells.Clear()
            ri.Cells.Add(first)
        End If
    End Sub
    ''' <summary>
    ''' Adds the FocusedCell flag to each cell of the focused node when that node has children.
    ''' </summary>
    Protected Overrides Function CalcRowCellState(ByVal cell As DevExpress.XtraTreeList.ViewInfo.CellInfo) As TreeNodeCellState
        Dim res As TreeNodeCellState = MyBase.CalcRowCellState(cell)
        If cell.RowInfo.Node.HasChildren AndAlso cell.RowInfo.Node.Equals(Me.TreeList.FocusedNode) Then
            res = res Or TreeNodeCellState.FocusedCell
        End If
        Return res
    End Function
    ''' <summary>
    ''' Reads the line's public instance field Appearance by reflection; if the field is absent,
    ''' GetField returns Nothing and the call throws.
    ''' </summary>
    Private Function IsVerticalLine(ByVal line As Object) As Boolean
        Dim appearanceObject As DevExpress.Utils.AppearanceObject =
            CType(line.[GetType]().GetField("Appearance", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.[Public]).GetValue(line), DevExpress.Utils.AppearanceObject)
        Return (appearanceObject.Equals(PaintAppearance.VertLine))
    End Function
End Class
End Namespace
