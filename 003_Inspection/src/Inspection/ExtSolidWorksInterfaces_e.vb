Namespace Inspection
''' <summary>
''' Not exposed to COM, like the two enums that follow.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Public Interface iExtAttribute
    Property Name() As String
    Property IsManuallyAdded() As Boolean
    Property IsMultilineText() As Boolean
    Sub resuscitate()
End Interface
End Namespace

Namespace Inspection
''' <summary>
''' Members take implicit values 0 through 4, with DrawingSummary as 0.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Public Enum propertySource_e
    DrawingSummary
    DrawingCustom
    ReferencedModelCustom
    ReferencedModelConfigSpecific
    ProjectProperty
End Enum
End Namespace

Namespace Inspection
''' <summary>
''' Implicit values are nominal 0, plusTol 1 and minTol 2.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Public Enum tolValType_e
    nominal
    plusTol
    minTol
End Enum
End Namespace
