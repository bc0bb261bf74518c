Partial Public Class AppStrings

    Public Shared ReadOnly Property txtWeldSymbolYOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtWeldSymbolYOffsetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWhite() As String
        Get
            Return ResourceManager.GetString("txtWhite", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWidth() As String
        Get
            Return ResourceManager.GetString("txtWidth", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWindowSelection() As String
        Get
            Return ResourceManager.GetString("txtWindowSelection", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWorstCase() As String
        Get
            Return ResourceManager.GetString("txtWorstCase", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWorstCaseBestCase() As String
        Get
            Return ResourceManager.GetString("txtWorstCaseBestCase", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtXBar() As String
        Get
            Return ResourceManager.GetString("txtXBar", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtXML() As String
        Get
            Return ResourceManager.GetString("txtXML", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtXOffset() As String
        Get
            Return ResourceManager.GetString("txtXOffset", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtXPosition() As String
        Get
            Return ResourceManager.GetString("txtXPosition", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtYard() As String
        Get
            Return ResourceManager.GetString("txtYard", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtYes() As String
        Get
            Return ResourceManager.GetString("txtYes", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtYOffset() As String
        Get
            Return ResourceManager.GetString("txtYOffset", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtYPosition() As String
        Get
            Return ResourceManager.GetString("txtYPosition", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZone() As String
        Get
            Return ResourceManager.GetString("txtZone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoom() As String
        Get
            Return ResourceManager.GetString("txtZoom", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoom100() As String
        Get
            Return ResourceManager.GetString("txtZoom100", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomFit() As String
        Get
            Return ResourceManager.GetString("txtZoomFit", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomHeight() As String
        Get
            Return ResourceManager.GetString("txtZoomHeight", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomHint() As String
        Get
            Return ResourceManager.GetString("txtZoomHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomIn() As String
        Get
            Return ResourceManager.GetString("txtZoomIn", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomInHint() As String
        Get
            Return ResourceManager.GetString("txtZoomInHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomInOut() As String
        Get
            Return ResourceManager.GetString("txtZoomInOut", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomOut() As String
        Get
            Return ResourceManager.GetString("txtZoomOut", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomOutHint() As String
        Get
            Return ResourceManager.GetString("txtZoomOutHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomSelection() As String
        Get
            Return ResourceManager.GetString("txtZoomSelection", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomToArea() As String
        Get
            Return ResourceManager.GetString("txtZoomToArea", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomToAreaHint() As String
        Get
            Return ResourceManager.GetString("txtZoomToAreaHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomToGridCellTTip() As String
        Get
            Return ResourceManager.GetString("txtZoomToGridCellTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZoomWidth() As String
        Get
            Return ResourceManager.GetString("txtZoomWidth", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property unlockBalloons() As String
        Get
            Return ResourceManager.GetString("unlockBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property wannaAddMissingInspLists() As String
        Get
            Return ResourceManager.GetString("wannaAddMissingInspLists", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextBackFill() As String
        Get
            Return ResourceManager.GetString("weldSymTextBackFill", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextBackingRun() As String
        Get
            Return ResourceManager.GetString("weldSymTextBackingRun", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextBevel() As String
        Get
            Return ResourceManager.GetString("weldSymTextBevel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextBevelButt() As String
        Get
            Return ResourceManager.GetString("weldSymTextBevelButt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextBevelButtRoot() As String
        Get
            Return ResourceManager.GetString("weldSymTextBevelButtRoot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextButt() As String
        Get
            Return ResourceManager.GetString("weldSymTextButt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextConcave() As String
        Get
            Return ResourceManager.GetString("weldSymTextConcave", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextConsumableInsert() As String
        Get
            Return ResourceManager.GetString("weldSymTextConsumableInsert", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextConvex() As String
        Get
            Return ResourceManager.GetString("weldSymTextConvex", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextDblBevelGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextDblBevelGroove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextDblFlBevelSpacer() As String
        Get
            Return ResourceManager.GetString("weldSymTextDblFlBevelSpacer", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextDblFlVSpacer() As String
        Get
            Return ResourceManager.GetString("weldSymTextDblFlVSpacer", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextDblJGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextDblJGroove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextDblUGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextDblUGroove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextDblVGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextDblVGroove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFillet() As String
        Get
            Return ResourceManager.GetString("weldSymTextFillet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFilletConcave() As String
        Get
            Return ResourceManager.GetString("weldSymTextFilletConcave", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFilletConvex() As String
        Get
            Return ResourceManager.GetString("weldSymTextFilletConvex", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFilletFlat() As String
        Get
            Return ResourceManager.GetString("weldSymTextFilletFlat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFlangeCorner() As String
        Get
            Return ResourceManager.GetString("weldSymTextFlangeCorner", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFlangeEdge() As String
        Get
            Return ResourceManager.GetString("weldSymTextFlangeEdge", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFlareBevel() As String
        Get
            Return ResourceManager.GetString("weldSymTextFlareBevel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFlareV() As String
        Get
            Return ResourceManager.GetString("weldSymTextFlareV", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextFlat() As String
        Get
            Return ResourceManager.GetString("weldSymTextFlat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextJGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextJGroove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextJISSeam() As String
        Get
            Return ResourceManager.GetString("weldSymTextJISSeam", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextJISSpot() As String
        Get
            Return ResourceManager.GetString("weldSymTextJISSpot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextMeltThru() As String
        Get
            Return ResourceManager.GetString("weldSymTextMeltThru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextPlugSlot() As String
        Get
            Return ResourceManager.GetString("weldSymTextPlugSlot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextScarf() As String
        Get
            Return ResourceManager.GetString("weldSymTextScarf", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSeam() As String
        Get
            Return ResourceManager.GetString("weldSymTextSeam", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSeamCentered() As String
        Get
            Return ResourceManager.GetString("weldSymTextSeamCentered", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSingleJButt() As String
        Get
            Return ResourceManager.GetString("weldSymTextSingleJButt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSingleUButt() As String
        Get
            Return ResourceManager.GetString("weldSymTextSingleUButt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSingleVButt() As String
        Get
            Return ResourceManager.GetString("weldSymTextSingleVButt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSpot() As String
        Get
            Return ResourceManager.GetString("weldSymTextSpot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSpotCentered() As String
        Get
            Return ResourceManager.GetString("weldSymTextSpotCentered", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSqButt() As String
        Get
            Return ResourceManager.GetString("weldSymTextSqButt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSquare() As String
        Get
            Return ResourceManager.GetString("weldSymTextSquare", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextStud() As String
        Get
            Return ResourceManager.GetString("weldSymTextStud", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextSurfacing() As String
        Get
            Return ResourceManager.GetString("weldSymTextSurfacing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextUGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextUGroove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextVButtRoot() As String
        Get
            Return ResourceManager.GetString("weldSymTextVButtRoot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property weldSymTextVGroove() As String
        Get
            Return ResourceManager.GetString("weldSymTextVGroove", resourceCulture)
        End Get
    End Property
End Class
