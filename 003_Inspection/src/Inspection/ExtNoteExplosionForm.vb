' Designer part of a DevExpress XtraForm: it disposes the form's component container and declares
' eleven WithEvents menu items named for depth and geometric tolerance kinds. It also holds
' private fields for note text, an ExtNote, a list of sub-notes, a split criteria string and a
' second note text.
Imports DevExpress.XtraEditors.Popup

Namespace Inspection
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ExtNoteExplosionForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, not from the finalizer, and
        ' only if it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, so its own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to each item's events through Handles clauses.
    ''' </summary>
    Friend WithEvents MenuItemDepth As MenuItem
    Friend WithEvents MenuItemAngularity As MenuItem
    Friend WithEvents MenuItemPerpendicularity As MenuItem
    Friend WithEvents MenuItemParallelism As MenuItem
    Friend WithEvents MenuItemPosition As MenuItem
    Friend WithEvents MenuItemConcentricity As MenuItem
    Friend WithEvents MenuItemSymmetry As MenuItem
    Friend WithEvents MenuItemLineProfile As MenuItem
    Friend WithEvents MenuItemSurfaceProfile As MenuItem
    Friend WithEvents MenuItemCircularRunout As MenuItem
    Friend WithEvents MenuItemTotalRunout As MenuItem

    Private mNoteText As String
    Private mCADNote As ExtNote
    ''' <summary>
    ''' ArrayList is untyped, so items must be cast when they are read back.
    ''' </summary>
    Private mSubNotes As ArrayList
    Private mSplitCriteria As String
    Private mBackupNoteText As String
End Class
End Namespace
