Namespace Inspection
''' <summary>
''' Hidden from COM; implicit values run from Critical 0 to Incidental 3.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtAttributeClassification_e
    Critical
    Major
    Minor
    Incidental
End Enum

End Namespace
