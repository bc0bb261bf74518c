Imports System.Drawing
Imports System.Runtime.InteropServices

Namespace Inspection
''' <summary>
''' Inspection version of standard .NET toolstripitem that has a label and a combobox for usage
''' in a toolstrip. The selected combobox item is the only way to properly determine
''' what the value should be.
''' </summary>
''' <remarks></remarks>
<ComVisibleAttribute(False)>
Public Class ToolStripItemLabelComboBox
    Inherits ToolStripControlHost

    ''' <summary>
    ''' WithEvents allows handlers declared with Handles mComboBox events.
    ''' </summary>
    Private WithEvents mComboBox As ComboBox
    Private mLabel As Label

    Public Sub New(ByVal labelText As String)
        ' The hosted control is a FlowLayoutPanel, so the label and combo box sit side by side in
        ' the order they are added.
        MyBase.New(New FlowLayoutPanel)
        Dim flow As FlowLayoutPanel = CType(Control, FlowLayoutPanel)

        mLabel = New Label
        mLabel.Text = labelText
        mLabel.BackColor = Color.Transparent
        ' AutoSize is set to True afterwards, so the label takes its width from its text and not
        ' from this 80.
        mLabel.Size = New Point(80, mLabel.Size.Height)
        mLabel.TextAlign = ContentAlignment.MiddleLeft
        mLabel.AutoSize = True
        mComboBox = New ComboBox
        flow.BackColor = Color.Transparent
        flow.Controls.Add(mLabel)
        flow.Controls.Add(mComboBox)
        ' When autosizing, the panel may grow but never shrinks below its current size.
        flow.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowOnly
    End Sub

    ''' <summary>
    ''' Exposed so callers can set text and read the selected combo box item directly.
    ''' </summary>
    Public ReadOnly Property Label() As Label
        Get
            Return (mLabel)
        End Get
    End Property

    Public ReadOnly Property ComboBox() As ComboBox
        Get
            Return mComboBox
        End Get
    End Property

End Class
End Namespace
