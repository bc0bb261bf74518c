Namespace Inspection2020
Partial Public Class XCTUserControl
    Inherits UserControl

#Region "Events"

#End Region

End Class
End Namespace
