' Turns SOLIDWORKS annotations of the active part or assembly into ExtCADAnnotation nodes that
' carry inspection characteristics, and files them under an ExtCADPart and under per-view ExtView
' nodes of an ExtCADDocument. Two routines gather annotations: one walks annotation views, and the
' other walks each feature's display dimensions. Both hand every annotation to ProcessAnnotation,
' which sends DimXpert annotations and plain ones to separate builders. threeDViewIndexList and
' the processedAnnotations name list are shared across calls and keep an annotation from being
' extracted twice. pObjID_array carries persistent IDs: an automatic run fills it, and a manual
' run keeps only annotations whose ID is already in it.
Imports SolidWorks.Interop.swdimxpert
Imports SolidWorks.Interop.sldworks

Namespace Inspection2020
Partial Friend Class ExtSolidworksDrawingHandlerHelper
    Implements IDisposable

    ''' <summary>
    ''' Receives exception text from the processing routines, whose Catch blocks log and carry on
    ''' instead of rethrowing.
    ''' </summary>
    Private mLogger As ExtDebugLogger

#Region "Member Variables"

    ''' <summary>
    ''' Both extraction routines read ActiveDoc from this application object, so the part or
    ''' assembly to extract must be the active document when they run.
    ''' </summary>
    Private mSwApp As ISldWorks

    ''' <summary>
    ''' When set, ProcessDimXpertAnnotation takes the drawing branch, which skips repeats by
    ''' annotation name; this test runs before the part and assembly test.
    ''' </summary>
    Public mSwDrw As IDrawingDoc

    ''' <summary>
    ''' Together with mSwAssm, selects the part/assembly branch of ProcessDimXpertAnnotation, which
    ''' is used only when mSwDrw is Nothing.
    ''' </summary>
    Public mSwPrt As IPartDoc

    Public mSwAssm As IAssemblyDoc

    ''' <summary>
    ''' Annotation objects that have already been turned into nodes. It is checked before building a
    ''' node in the non-DimXpert path, in the DimXpert path without a feature, and in the
    ''' part/assembly branch. Nothing in these routines clears it, so entries persist across calls
    ''' on the same instance.
    ''' </summary>
    Private threeDViewIndexList As List(Of SolidWorks.Interop.sldworks.IAnnotation)

#End Region
    ''' <summary>
    ''' Walks each annotation view in swAnnViews, skipping hidden ones, and feeds every annotation
    ''' of a shown view to ProcessAnnotation together with the ExtView that matches that view. A
    ''' Nothing swAnnViews, or a view with no annotations, is passed over without error. Index
    ''' serves as both sheet and view index downstream, and ProcessAnnotation updates nAnnIndex and
    ''' pObjID_array in place.
    ''' </summary>
    Private Sub ExtractDimensionFromPartandAssemblyFile(ByRef retval As ExtCADPart, ByRef pObjID_array As ArrayList, ByRef progressForm As ExtProgressForm _
                                        , ByRef swAnnViews() As Object, ByVal isManualExtraction As Boolean, ByRef nAnnIndex As Integer, _
                                                        ByRef processedAnnotations As List(Of String), ByRef Index As Integer, ByRef CADDocument As ExtCADDocument)
        Dim annView As SolidWorks.Interop.sldworks.AnnotationView = Nothing 'V5.0.5.1 BUG-224 7/8/2023
        Dim swModeDocExt As ModelDocExtension = mSwApp.ActiveDoc.Extension
        Dim persistIDProcessor As New ExtSOLIDWORKSPersistentIDProcessor(swModeDocExt)
        Dim swAnnotations As Object = Nothing
        Dim cadAnnotation As ExtCADAnnotation = Nothing
        Dim viewName As String
        Dim swAnnotation As SolidWorks.Interop.sldworks.IAnnotation = Nothing
        Dim i As Integer = 0
        If Not swAnnViews Is Nothing Then
            For Each annView In swAnnViews
                If annView.IsShown() Then
                    'Sometimes we want to make sure that we are processing annotations that are only visible in the processed view
                    Dim dblViewRotMatrix() As Double
                    dblViewRotMatrix = annView.GetViewRotation
                    ' The Nothing case of this result skips the whole view.
                    swAnnotations = annView.GetAnnotations2(False, True)
                    ' The annotation view is cast to Feature to read its name, which is the key
                    ' for matching an ExtView below.
                    viewName = CType(annView, SolidWorks.Interop.sldworks.Feature).Name

                    'Find the view object in the open document
                    '5/30/2023 BUG-197
                    'Step to reproduce ' Open sample part and add ball for one Drawing DWG and save it. If we Open Part again and again ball number are being added from the other drawing added ball.'
                    Dim docView As ExtView = Nothing
                    If swAnnotations IsNot Nothing Then
                        ' An existing ExtView is reused only when both its name and its ViewIndex
                        ' match, so a view of the same name extracted under another Index gets its
                        ' own node and annotations are not mixed between them.
                        If (CADDocument.Children.Count > 0) Then
                            For Each child As ExtView In CADDocument.Children
                                If child.Name = viewName AndAlso child.ViewIndex = Index Then
                                    docView = child
                                    Exit For
                                End If
                            Next
                        End If

                        If (docView Is Nothing) Then
                            ' When no view matches, a new ExtView is built for this document, with
                            ' Index passed for both index arguments.
                            docView = New ExtView(CADDocument, viewName, Index, Index)
                        End If

                        ' UBound gives the last index, so every annotation in the array is
                        ' visited; cadAnnotation is passed ByRef as a scratch slot and ends up
                        ' holding the last node built.
                        For nAnnoCount As Integer = 0 To UBound(swAnnotations)
                            swAnnotation = swAnnotations(nAnnoCount)
                            ProcessAnnotation(swAnnotation, cadAnnotation, retval, annView, Index, nAnnIndex, _
                                processedAnnotations, isManualExtraction, pObjID_array, persistIDProcessor, swModeDocExt, progressForm, docView)
                        Next nAnnoCount
                    End If ' not swAnnotations is nothing
                End If ' if annotationview.isshown()
                i += 1
            Next annView
        End If ' not swAnnViews is nothing
    End Sub
    ''' <summary>
    ''' Gathers by display dimension rather than by view. It walks every feature of the active
    ''' document from FirstFeature through GetNextFeature and, within each feature, every display
    ''' dimension from GetFirstDisplayDimension through GetNextDisplayDimension. Dimensions whose
    ''' annotation has no AnnotationView are skipped; the rest go to ProcessAnnotation with the
    ''' matching or newly built ExtView.
    ''' </summary>
    Private Sub ExtractModelDimensionFromPartandAssemblyFile(ByRef retval As ExtCADPart, ByRef pObjID_array As ArrayList, ByRef progressForm As ExtProgressForm _
                                    , ByRef swAnnViews() As Object, ByVal isManualExtraction As Boolean, ByRef nAnnIndex As Integer, _
                                                    ByRef processedAnnotations As List(Of String), ByRef Index As Integer, ByRef CADDocument As ExtCADDocument)
        Dim annView As SolidWorks.Interop.sldworks.AnnotationView = Nothing
        Dim swAnnotation As SolidWorks.Interop.sldworks.IAnnotation = Nothing
        Dim cadAnnotation As ExtCADAnnotation = Nothing
        Dim swModeDocExt As ModelDocExtension = mSwApp.ActiveDoc.Extension
        Dim persistIDProcessor As New ExtSOLIDWORKSPersistentIDProcessor(swModeDocExt)
        Dim aFeature As SolidWorks.Interop.sldworks.Feature = CType(mSwApp.ActiveDoc, ModelDoc2).FirstFeature

        While Not aFeature Is Nothing
            'V5.0.5.3 BUG-294
            Dim displayDim As SolidWorks.Interop.sldworks.DisplayDimension
            displayDim = aFeature.GetFirstDisplayDimension
            While Not displayDim Is Nothing

                Dim swDisplayDimension = CType(displayDim, SolidWorks.Interop.sldworks.IDisplayDimension)
                swAnnotation = swDisplayDimension.GetAnnotation()
                ' The view is taken from the annotation itself, so each dimension is filed under
                ' the view it is shown in rather than under the feature that owns it.
                annView = swAnnotation.AnnotationView

                If Not annView Is Nothing Then
                    Dim viewName As String

                    viewName = CType(annView, SolidWorks.Interop.sldworks.Feature).Name
                    'V5.0.5.3 BUG-294
                    Dim docView As ExtView = Nothing
                    Dim child As ExtView
                    ' Uses the same name-plus-ViewIndex matching as the view-based routine, so
                    ' both routines attach to the same ExtView nodes.
                    If (CADDocument.Children.Count > 0) Then
                        For Each child In CADDocument.Children
                            If child.Name = viewName AndAlso child.ViewIndex = Index Then
                                docView = child
                                Exit For
                            End If
                        Next
                    End If

                    If (docView Is Nothing) Then
                        docView = New ExtView(CADDocument, viewName, Index, Index)
                    End If

                    ProcessAnnotation(swAnnotation, cadAnnotation, retval, annView, Index, nAnnIndex, _
                     processedAnnotations, isManualExtraction, pObjID_array, persistIDProcessor, swModeDocExt, progressForm, docView)
                End If

                ' GetNextDisplayDimension returns Nothing after the last dimension, which ends the
                ' inner loop; skipping this call would loop forever on the same dimension.
                displayDim = aFeature.GetNextDisplayDimension(displayDim)
            End While

            aFeature = aFeature.GetNextFeature

        End While
    End Sub
    ''' <summary>
    ''' Handles one annotation. It builds the annotation's node through the DimXpert or non-DimXpert
    ''' builder, gives all characteristics of a multi-characteristic node one shared group GUID,
    ''' then reconciles the node with the persistent-ID pool. Annotations whose Visible is not 1 are
    ''' ignored. Any exception is logged and the annotation is dropped without stopping the caller's
    ''' loop.
    ''' </summary>
    Private Sub ProcessAnnotation(ByRef swAnnotation As SolidWorks.Interop.sldworks.IAnnotation, ByRef cadAnnoatation As ExtCADAnnotation,
                                      ByRef retval As ExtCADPart, ByRef swAnnView As Object, ByRef Index As Integer, ByRef nAnnIndex As Integer,
                                  ByRef processedAnnotations As List(Of String), ByVal isManualExtraction As Boolean, ByRef pObjID_array As ArrayList,
                                    ByRef persistIDProcessor As ExtSOLIDWORKSPersistentIDProcessor, ByRef ext As SolidWorks.Interop.sldworks.ModelDocExtension,
                                      ByRef progressForm As ExtProgressForm, ByRef ExtView As ExtView)

        If (swAnnotation.Visible = 1) Then
            Dim annoName As String = swAnnotation.GetName

            Try
                If (swAnnotation.IsDimXpert()) Then
                    cadAnnoatation = ProcessDimXpertAnnotation(retval, swAnnotation, swAnnView, Index, Index, nAnnIndex,
                                                               processedAnnotations, isManualExtraction, pObjID_array, persistIDProcessor, ExtView)
                Else
                    ' Both builders receive the same Index for the sheet index and the view index.
                    cadAnnoatation = ProcessNonDimXpertAnnotation(retval, swAnnotation, swAnnView, Index, Index, nAnnIndex, ExtView)
                End If

                ' A node with no characteristics stops here, so it neither touches the pool nor
                ' advances the progress bar.
                If cadAnnoatation.DrariViaCharacteristics.Count < 1 Then
                    Exit Sub
                Else
                    'The above count is more than one when the dimetric view is checked and just add that group id into groupGuid property
                    If cadAnnoatation.DrariViaCharacteristics.Count > 1 Then
                        ' Each annotation gets one fresh GUID. For example, a node with three
                        ' characteristics gets the same GroupGUID string on all three, and each is
                        ' flagged HasSharedBalloon; a node with exactly one characteristic keeps
                        ' its own values.
                        Dim groupGuid As Guid = System.Guid.NewGuid
                        Dim sguid As String = groupGuid.ToString
                        For Each characters As ExtDrariViaCharacteristic In cadAnnoatation.DrariViaCharacteristics
                            characters.GroupGUID = sguid
                            characters.HasSharedBalloon = True
                        Next
                    End If
                End If
                If isManualExtraction Then 'If manually extraction 
                    Dim objectId As Object
                    ' The node's GUID string is turned back into a persistent-ID object so it can
                    ' be compared with the pool through IsSamePersistentID.
                    objectId = persistIDProcessor.GetObjectIDFromString(cadAnnoatation.GUID)
                    Dim bAnnoExists As Boolean = False
                    For Each pObjectId In pObjID_array
                        If ext.IsSamePersistentID(objectId, pObjectId) Then
                            bAnnoExists = True
                            Exit For
                        End If
                    Next
                    ' Manual runs keep only annotations already recorded in the pool; an
                    ' annotation not found there is taken back out of retval.Children.
                    If Not bAnnoExists Then
                        'if the cadAnnoatation not exist in PreExisting pool it means this is newly extracted
                        retval.Children.Remove(cadAnnoatation)
                    End If
                    ' The next annotation index follows the children that remain: with 4 children
                    ' left after a removal, nAnnIndex becomes 5. The progress bar advances once
                    ' per annotation, and only in manual mode.
                    nAnnIndex = retval.Children.Count + 1
                    progressForm.prgStatus.PerformStep()
                Else
                    Dim objectId As Object
                    objectId = persistIDProcessor.GetObjectIDFromString(cadAnnoatation.GUID)
                    ' Automatic runs record the persistent ID of every extracted annotation,
                    ' building the pool that the manual branch above compares against.
                    pObjID_array.Add(objectId)
                End If
            Catch ex As Exception
                mLogger.messageToLog(ex.ToString, False)
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Returns True only when annoCount is above 1, the annotation has type 101 or 113, it casts to
    ''' the matching DimXpert interface, and GetFeature reports success; every other combination
    ''' returns False.
    ''' </summary>
    Private Function BypassAnnotation(ByVal annoCount As Integer, ByRef dimXpertAnno As DimXpertAnnotation) As Boolean
        Dim bypass As Boolean = False
        ' An annotation count of 0 or 1 is never bypassed.
        If (annoCount > 1) Then
            Select Case dimXpertAnno.Type
                Case 101 ' distance between dimension tolerance
                    Dim dimXDistanceBetweenDimTol As DimXpertDistanceBetweenDimTol
                    ' TryCast yields Nothing when the object lacks this interface, which leaves
                    ' bypass False.
                    dimXDistanceBetweenDimTol = TryCast(dimXpertAnno, SolidWorks.Interop.swdimxpert.DimXpertDistanceBetweenDimTol)
                    If Not dimXDistanceBetweenDimTol Is Nothing Then
                        Dim dimXFeature As DimXpertFeature
                        Dim swDistanceFOSUsage As SolidWorks.Interop.swdimxpert.swDimXpertDistanceFosUsage_e
                        If dimXDistanceBetweenDimTol.GetFeature(dimXFeature, swDistanceFOSUsage) Then
                            bypass = True
                        End If
                    End If
                Case 113 ' composite distance between dimension tolerance
                    Dim dimXCompositeDistBetDimTol As DimXpertCompositeDistanceBetweenDimTol
                    dimXCompositeDistBetDimTol = TryCast(dimXpertAnno, SolidWorks.Interop.swdimxpert.DimXpertCompositeDistanceBetweenDimTol)
                    If Not dimXCompositeDistBetDimTol Is Nothing Then
                        Dim dimXFeature As DimXpertFeature
                        Dim swDistanceFOSUsage As SolidWorks.Interop.swdimxpert.swDimXpertDistanceFosUsage_e
                        If dimXCompositeDistBetDimTol.GetFeature(dimXFeature, swDistanceFOSUsage) Then
                            bypass = True
                        End If
                    End If
            End Select
        End If
        Return bypass
    End Function
    ''' <summary>
    ''' Rebuilds retval.Children in document order: first by the order of views in
    ''' CADDocument.Children, then by each view's own child order. Clear drops any annotation that
    ''' retval held but no view holds.
    ''' </summary>
    Private Sub SortAnnotations(ByRef retval As ExtCADPart, ByRef CADDocument As ExtCADDocument)
        retval.Children.Clear()

        ' For each view in the CAD document, add the views' annotations to the document 
        For Each docView As ExtView In CADDocument.Children
            For Each annotationNode As ExtCADAnnotation In docView.Children
                retval.Children.Add(annotationNode)
            Next
        Next
    End Sub
    ' ticket#346
    Private Function ProcessDimXpertAnnotation(ByRef CADPart As ExtCADPart, ByRef swAnnotation As SolidWorks.Interop.sldworks.IAnnotation _
                                        , ByRef swAnnView As Object, ByVal sheetIndex As Integer, ByVal viewIndex As Integer, ByRef nAnnIndex As Integer,
                                         ByRef processedAnnotations As List(Of String), ByVal isManualExtraction As Boolean, ByRef pObjID_array As ArrayList, _
                                           ByRef persistIDProcessor As ExtSOLIDWORKSPersistentIDProcessor, ByRef ExtView As ExtView) As ExtCADAnnotation

        ' Builds one group node (subCADAnnotationNode) for a DimXpert annotation and fills it with
        ' the characteristics of the annotations tied to it. Without a DimXpert feature, only the
        ' annotation itself is processed. With a feature, every visible, unsuppressed applied
        ' annotation of that feature is a candidate, filtered by type flags taken from the
        ' annotation itself. Each accepted candidate is built through the five-argument
        ' ProcessAnnotation overload and merged in with a rising sub-index. The group node is
        ' attached to CADPart and ExtView only if something was merged, and is returned either
        ' way.
        Dim xpertFeature As DimXpertFeature = swAnnotation.GetDimXpertFeature
        ' This name picks out which applied annotation of the feature is swAnnotation itself;
        ' names are compared, not objects.
        Dim sharedName As String = swAnnotation.GetName()
        Dim cadSubAnnotationAdded As Boolean = False
        Dim CADAnnotationNode As ExtCADAnnotation = Nothing
        Dim subCADAnnotationNode As ExtCADAnnotation = Nothing
        Dim alreadyExtracted As Boolean = False
        Dim manuGeneratedID As Object = Nothing
        Try


            If xpertFeature Is Nothing Then
                Dim isSketchBlock As Boolean = False
                Dim swAnnotationObject As Object = swAnnotation.IGetSpecificAnnotation()
                Dim annotationGuid As String
                annotationGuid = GenerateGUID(swAnnotationObject, isSketchBlock)
                subCADAnnotationNode = New ExtCADAnnotation(Nothing, "", annotationGuid, ExtAttributeType_e.Other)
                Dim CADSubAnnotationCounter As Integer = 1
                Dim name As String = swAnnotation.GetName
                ' Duplicates are caught by object identity through threeDViewIndexList; the name
                ' is also added to processedAnnotations so the drawing branch can skip it by name.
                If Not threeDViewIndexList.Contains(swAnnotation) Then
                    processedAnnotations.Add(name)
                    threeDViewIndexList.Add(swAnnotation)
                    CADAnnotationNode = ProcessAnnotation(swAnnotation, swAnnView, sheetIndex, viewIndex, nAnnIndex)
                    If Not CADAnnotationNode Is Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics IsNot Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics.Count > 0 Then 'V5.0.5.2 BUG-225
                        ' Counter value 1 marks the first member, so AddSubCADAnnotation copies
                        ' its characteristics into the group node without sub-numbering.
                        AddSubCADAnnotation(CADAnnotationNode, subCADAnnotationNode, CADSubAnnotationCounter)
                        cadSubAnnotationAdded = True
                    End If
                End If
            Else
                Dim dimXpertName As String = xpertFeature.Name()
                Dim isLineElement As Boolean = False
                Dim isHoleUseElement As Boolean = False
                ' The loops index this array up to GetAppliedAnnotationCount minus one rather than
                ' using the array's own bound.
                Dim allApplAnnos() As Object =
                CType(xpertFeature.GetAppliedAnnotations(), Object())
                Dim numAnno As Integer = xpertFeature.GetAppliedAnnotationCount()
                ' This first pass only classifies. It finds the applied annotation whose display
                ' entity has the same name as swAnnotation, then sets isHoleUseElement for type
                ' codes 104, 103, 109 or 111 and isLineElement for codes 200 and above. Any other
                ' code leaves both flags False, which later restricts the group to the annotation
                ' itself.
                For i As Integer = 0 To numAnno - 1

                    Dim annot As Object = allApplAnnos(i)
                    Dim dxAnno As DimXpertAnnotation = TryCast(annot, SolidWorks.Interop.swdimxpert.DimXpertAnnotation)
                    If Not dxAnno Is Nothing Then
                        Dim DisplayEntity As Annotation = CType(dxAnno.GetDisplayEntity, SolidWorks.Interop.sldworks.Annotation)
                        If ((DisplayEntity IsNot Nothing) AndAlso sharedName.Equals(CType(DisplayEntity, Annotation).GetName())) Then
                            Dim annoType As SolidWorks.Interop.swdimxpert.swDimXpertAnnotationType_e = dxAnno.Type
                            Select Case annoType
                                Case 104, 103, 109, 111
                                    'FIXEDBUG IGS - 299 5/12/2021 
                                    isHoleUseElement = True
                                Case Is >= 200
                                    isLineElement = True
                            End Select

                        End If
                    End If
                Next
                Dim CADSubAnnotationCounter As Integer = 1

                Dim isSketchBlock As Boolean = False
                Dim swAnnotationObject As Object = swAnnotation.IGetSpecificAnnotation()
                ' Computed once and later assigned to every node built in the drawing branch, so
                ' all members of the group share it.
                Dim annotationGuid = GenerateGUID(swAnnotationObject, isSketchBlock)

                ' The persistent reference of this annotation, compared with the pool below to see
                ' whether an earlier run extracted it.
                manuGeneratedID = persistIDProcessor.GetPersistReference(swAnnotationObject, isSketchBlock)
                subCADAnnotationNode = New ExtCADAnnotation(Nothing, dimXpertName, annotationGuid, ExtAttributeType_e.Other)
                For Each manuID In pObjID_array
                    If persistIDProcessor.IsSamePersistentID(manuGeneratedID, manuID) Then
                        alreadyExtracted = True
                        Exit For
                    End If
                Next
                ' A manual run proceeds only for annotations already in the pool, while an
                ' automatic run always proceeds; a manual run on a new annotation returns the
                ' empty group node.
                If (alreadyExtracted Or Not isManualExtraction) Then 'condition corrected ' 0003895
                    Dim subAnnoList = New ArrayList
                    Dim sketchBlockDisplayEntity As Annotation = Nothing
                    For annoCount As Integer = 0 To numAnno - 1
                        CADAnnotationNode = Nothing
                        Dim dimXpertAnno As DimXpertAnnotation = TryCast(allApplAnnos(annoCount), SolidWorks.Interop.swdimxpert.DimXpertAnnotation)
                        If Not dimXpertAnno Is Nothing Then
                            If Not dimXpertAnno.IsSuppressed() Then
                                sketchBlockDisplayEntity = CType(dimXpertAnno.GetDisplayEntity, SolidWorks.Interop.sldworks.Annotation)
                                If (sketchBlockDisplayEntity IsNot Nothing) AndAlso
                                    DirectCast(sketchBlockDisplayEntity, SolidWorks.Interop.sldworks.IAnnotation).Visible = 1 Then
                                    Dim annoName As String = CType(sketchBlockDisplayEntity, Annotation).GetName()
                                    ' The annotation itself always passes, while other members are
                                    ' filtered by type. If swAnnotation was classed as a line
                                    ' element, a member of type 104 is kept and one of type 101 is
                                    ' skipped. If it was a hole-use element, members of type 104
                                    ' or of 200 and above are kept.
                                    If Not annoName.Equals(sharedName) Then
                                        ' With neither flag set, no other member is merged.
                                        If isLineElement = False AndAlso isHoleUseElement = False Then 'bypass all continue;
                                            Continue For
                                        End If
                                        Dim annoType As SolidWorks.Interop.swdimxpert.swDimXpertAnnotationType_e = dimXpertAnno.Type
                                        Dim bIsHole As Boolean = False
                                        Dim bIsStep As Boolean = False
                                        Select Case annoType
                                            Case 104, 103, 109, 111
                                                bIsHole = True
                                            Case Is >= 200
                                                bIsStep = True
                                        End Select
                                        If (isLineElement = True AndAlso bIsHole = False) OrElse (isHoleUseElement = True AndAlso bIsHole = False AndAlso bIsStep = False) Then
                                            Continue For ' Not required for this part '0003897
                                        End If
                                    End If
                                    ' In the drawing branch, repeats are detected by annotation
                                    ' name, not by object.
                                    If Not mSwDrw Is Nothing Then
                                        If (processedAnnotations.Contains(annoName)) Then
                                            Continue For
                                        End If
                                        processedAnnotations.Add(annoName)
                                        CADAnnotationNode = ProcessAnnotation(sketchBlockDisplayEntity, swAnnView, sheetIndex, viewIndex, nAnnIndex)
                                        ' Replaces the node's own GUID with the shared one
                                        ' computed above before merging.
                                        If CADAnnotationNode IsNot Nothing Then CADAnnotationNode.GUID = annotationGuid
                                        If Not CADAnnotationNode Is Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics IsNot Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics.Count > 0 Then
                                            AddSubCADAnnotation(CADAnnotationNode, subCADAnnotationNode, CADSubAnnotationCounter)
                                            cadSubAnnotationAdded = True
                                            ' The counter rises only after a successful merge, so
                                            ' skipped or empty annotations leave no gap in
                                            ' sub-numbering.
                                            CADSubAnnotationCounter += 1
                                        End If
                                    ElseIf Not mSwPrt Is Nothing OrElse Not mSwAssm Is Nothing Then
                                        'V5.0.5.3 BUG-254
                                        If threeDViewIndexList.Contains(sketchBlockDisplayEntity) Then
                                            Continue For
                                        End If

                                        Dim index As Integer = processedAnnotations.IndexOf(annoName)
                                        processedAnnotations.Add(annoName)
                                        ' In the part and assembly branch, repeats are detected by
                                        ' object through threeDViewIndexList; the name still goes
                                        ' into processedAnnotations for the drawing check.
                                        threeDViewIndexList.Add(sketchBlockDisplayEntity)
                                        CADAnnotationNode = ProcessAnnotation(sketchBlockDisplayEntity, swAnnView, sheetIndex, viewIndex, nAnnIndex)
                                        If Not CADAnnotationNode Is Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics IsNot Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics.Count > 0 Then
                                            AddSubCADAnnotation(CADAnnotationNode, subCADAnnotationNode, CADSubAnnotationCounter)
                                            If isManualExtraction Then 'If it is manual 
                                                ' In manual mode, each merged member's persistent ID
                                                ' is added to the pool if it is not already there,
                                                ' so later comparisons see it.
                                                Dim objectId As Object = persistIDProcessor.GetObjectIDFromString(CADAnnotationNode.GUID)
                                                Dim annoExists As Boolean = False
                                                For Each pObjectId In pObjID_array
                                                    If persistIDProcessor.IsSamePersistentID(objectId, pObjectId) Then
                                                        annoExists = True
                                                        Exit For
                                                    End If
                                                Next
                                                If Not annoExists Then
                                                    pObjID_array.Add(objectId)
                                                End If
                                            End If

                                            cadSubAnnotationAdded = True
                                            CADSubAnnotationCounter += 1
                                        End If ' DrariViaCharacteristics.Count > 0
                                    End If 'mswprt is nothing/ msassm is nothing
                                End If 'sketchblockdisplayentity is nothing/sketchBlockDisplayEntity.visible
                            End If 'dimXpertAnno.IsSuppressed
                        End If 'dimXpertAnno Is Nothing

                    Next annoCount
                End If 'If (alreadyExtracted Or Not isManualExtraction) 'condition corrected
            End If 'xpertFeature Is Nothing
            ' Attaches the group node to the part, links its Parent and files it under the view,
            ' but only once at least one member was merged.
            If (cadSubAnnotationAdded) Then
                CADPart.Children.Add(subCADAnnotationNode)
                subCADAnnotationNode.Parent = CADPart
                ExtView.Children.Add(subCADAnnotationNode)
            End If
            Return subCADAnnotationNode

        Catch ex As Exception
            ' After a logged exception the function ends without a Return, so the caller receives
            ' Nothing.
            mLogger.messageToLog(ex.ToString, False)
        End Try

    End Function

    ''' <summary>
    ''' Tests whether an annotation's leaders match a recorded layout. The leader count must equal
    ''' leaderCount, and for each leader i, GetLeaderPointsAtIndex(i) must have the same upper bound
    ''' and equal elements as leaderPoints(i). Two leaders with identical point arrays give True,
    ''' while a difference in any coordinate gives False. With leaderCount 0 the loop never runs and
    ''' the result is False.
    ''' </summary>
    Private Function leaderInfoMatches(ByRef swAnnotation As SolidWorks.Interop.sldworks.Annotation, _
                                       ByVal leaderCount As Integer, ByVal leaderPoints As ArrayList) As Boolean
        Dim bMatches As Boolean = False
        Dim count As Integer = CType(swAnnotation, SolidWorks.Interop.sldworks.IAnnotation).GetLeaderCount()
        If count = leaderCount Then
            For i = 0 To leaderCount - 1
                Dim ptArr = swAnnotation.GetLeaderPointsAtIndex(i)
                Dim ub = UBound(ptArr)
                If ub = UBound(leaderPoints(i)) Then
                    For j As Integer = 0 To ub
                        ' The first unequal coordinate ends the inner loop, and the check below
                        ' then ends the outer loop.
                        If ptArr(j) <> leaderPoints(i)(j) Then
                            bMatches = False
                            Exit For
                        Else
                            bMatches = True
                        End If
                    Next
                Else
                    bMatches = False
                End If
                If Not bMatches Then Exit For
            Next
        End If
        Return bMatches
    End Function

    ''' <summary>
    ''' Merges the characteristics of one member annotation into a group node. As the parameters are
    ''' named, the first argument is the member whose characteristics are read and the second is the
    ''' group node that receives them; callers pass the member node first. subIndex is the member's
    ''' 1-based position in the group.
    ''' </summary>
    Private Sub AddSubCADAnnotation(ByRef subCADAnnotationNode As ExtCADAnnotation, _
                                       ByRef CADAnnotationNode As ExtCADAnnotation, _
                                       ByVal subIndex As Integer)

        ' V5.0.5.1 BUG-225 7/5/2023 Added new logic for adding annotations for specific view
        If subIndex = 1 Then
            ' For the first member, the group's characteristic list is replaced by an empty one
            ' and refilled through AddChild, with no sub-level numbering yet.
            CADAnnotationNode.DrariViaCharacteristics = New ArrayList
            Dim subIXArr = subCADAnnotationNode.DrariViaCharacteristics
            For idx As Integer = 0 To subIXArr.Count - 1
                Dim inspChar As ExtDrariViaCharacteristic = subIXArr(idx)
                CADAnnotationNode.AddChild(inspChar)
            Next
            Exit Sub
        End If

        ' The first member's characteristics, taken as group 0 of the receiving node and read
        ' before any new ones are added.
        Dim subCharList = CADAnnotationNode.GetGroupedChildrenWithID(0)
        Dim subCharArr = subCADAnnotationNode.DrariViaCharacteristics
        ' The first member is numbered only when a second one arrives. Each of its characteristics
        ' gets one more SubLevel and sub-number 1, so a group with a single member keeps plain
        ' numbers.
        If subIndex = 2 Then
            For i As Integer = 0 To subCharList.Count - 1
                Dim characteristic As ExtDrariViaCharacteristic = subCharList(i)
                characteristic.SubLevel += 1
                Dim charNum = ExtCommonModule.AddCharNumberSubLevel(characteristic.AttributeNumber, 1)
                ExtDrariViaCharacteristic.GenerateBalloonNumber(characteristic, charNum, characteristic.AttributePrefix, characteristic.AttributeSuffix, "")
                'singleChar Multi Occurence Fixed BUG-400 
                If (subCharList.Count = 1 AndAlso subCharArr.Count > 1) Then
                    ' If the first member had one characteristic and the new member has several,
                    ' that one is expanded into one occurrence per characteristic of the new
                    ' member.
                    GenerateCharacteristicForEachOccurrence(characteristic, subCharArr.Count, characteristic.AttributeNumber, False)
                End If
            Next
        End If
        subCharArr = subCADAnnotationNode.DrariViaCharacteristics
        For i As Integer = 0 To subCharArr.Count - 1
            Dim characteristic As ExtDrariViaCharacteristic = subCharArr(i)
            ' For example, the second member (subIndex 2) gets SubGroup 1 and sub-number 2, and
            ' the third gets SubGroup 2 and sub-number 3, each appended to the characteristic's
            ' number by AddCharNumberSubLevel.
            characteristic.SubGroup = subIndex - 1
            characteristic.SubLevel += 1
            Dim charNum As String

            charNum = ExtCommonModule.AddCharNumberSubLevel(characteristic.AttributeNumber, subIndex)
            ExtDrariViaCharacteristic.GenerateBalloonNumber(characteristic, charNum, characteristic.AttributePrefix, characteristic.AttributeSuffix, "")

            'singleChar Multi Occurence Fixed BUG-400 
            If (subCharArr.Count = 1 AndAlso subCharList.Count > 1) Then
                ' When the new member has a single characteristic but the first member had
                ' several, that characteristic is parented to the group and expanded into as many
                ' occurrences as the first member has, instead of being added as a plain child.
                characteristic.Parent = CADAnnotationNode
                GenerateCharacteristicForEachOccurrence(characteristic, subCharList.Count, characteristic.AttributeNumber, True)
            Else
                CADAnnotationNode.AddChild(characteristic)
            End If

        Next

    End Sub

    ' ticket#346
    Private Function ProcessNonDimXpertAnnotation(ByRef CADPart As ExtCADPart, ByRef swAnnotation As SolidWorks.Interop.sldworks.IAnnotation _
                                        , ByRef swAnnView As Object, ByVal sheetIndex As Integer, ByVal viewIndex As Integer, ByRef nAnnIndex As Integer, _
                                            ByRef ExtView As ExtView) As ExtCADAnnotation

        ' Builds a node for a non-DimXpert annotation, at most once per annotation object because
        ' of threeDViewIndexList. A node with at least one characteristic is attached to CADPart,
        ' parented, filed under ExtView, and advances nAnnIndex by one. A node without
        ' characteristics is returned unattached, and an annotation seen before returns Nothing.
        Dim CADAnnotationNode As ExtCADAnnotation = Nothing

        If Not threeDViewIndexList.Contains(swAnnotation) Then
            ' The annotation is recorded before the node is built, so it counts as seen even if
            ' the build yields no characteristics.
            threeDViewIndexList.Add(swAnnotation)
            CADAnnotationNode = ProcessAnnotation(swAnnotation, swAnnView, sheetIndex, viewIndex, nAnnIndex)

            If Not CADAnnotationNode Is Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics IsNot Nothing AndAlso CADAnnotationNode.DrariViaCharacteristics.Count > 0 Then
                CADPart.Children.Add(CADAnnotationNode)
                CADAnnotationNode.Parent = CADPart
                ExtView.Children.Add(CADAnnotationNode)
                nAnnIndex += 1
            End If
        End If

        Return CADAnnotationNode

    End Function

End Class
End Namespace
