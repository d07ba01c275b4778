''' <summary>
''' Renames the features of the active part by the choices that the settings dialog saves. A
''' setting that isn't stored reads True.
''' </summary>
Public Module MainCode


    '----------------------------------------------------------------------------------------------------------------
    'Function:      RenameFeatures
    'Description:   Tags every feature of a checked kind with the label of its box and its size, unless its
    '               name begins with the exclusion character
    'Called by:     Sub<FeatureRenameSettings.btnApply_Click>, Sub<FeatureRenameSettings.btnOkay_Click>
    '               Event:  OnNewFeature, OnFeatureChange
    'Calls:         Function: RegistryReader.GetRegValue
    '----------------------------------------------------------------------------------------------------------------

    Public Sub RenameFeatures(ByVal oApp As Inventor.Application)
        Dim oPart As Inventor.PartDocument = ActivePart(oApp)
        If oPart Is Nothing Then Exit Sub

        Dim sExclusion As String = ExclusionChar()
        Dim sHole As String = ""
        If False = RegistryReader.GetRegValue("optDisable") Then
            sHole = " Hole"
        End If

        'Inventor refuses two features under one name, so tags given in this run are numbered
        Dim oTags As New List(Of String)
        Dim oFeatures As Inventor.PartFeatures = oPart.ComponentDefinition.Features

        Dim oHole As Inventor.HoleFeature
        For Each oHole In oFeatures.HoleFeatures
            Dim sKey As String = ""
            Dim sLabel As String = ""
            Select Case oHole.HoleType
                Case Inventor.HoleTypeEnum.kDrilledHole
                    sKey = "chkDrilled"
                    sLabel = "Drilled"
                Case Inventor.HoleTypeEnum.kCounterBoreHole
                    sKey = "chkCBore"
                    sLabel = "C'Bore"
                Case Inventor.HoleTypeEnum.kSpotFaceHole
                    sKey = "chkSFace"
                    sLabel = "S'Face"
                Case Inventor.HoleTypeEnum.kCounterSinkHole
                    sKey = "chkCSink"
                    sLabel = "C'Sink"
            End Select
            If RegistryReader.GetRegValue(sKey) Then
                SetTag(oHole, sLabel & sHole & " " & oHole.HoleDiameter.Expression, sExclusion, oTags)
            End If
        Next

        Dim oExtrude As Inventor.ExtrudeFeature
        For Each oExtrude In oFeatures.ExtrudeFeatures
            Dim sKey As String = ""
            Dim sTag As String = ""
            Select Case oExtrude.Operation
                Case Inventor.PartFeatureOperationEnum.kJoinOperation
                    sKey = "chkJoin"
                    sTag = "Join"
                Case Inventor.PartFeatureOperationEnum.kCutOperation
                    sKey = "chkCut"
                    sTag = "Cut"
                Case Inventor.PartFeatureOperationEnum.kIntersectOperation
                    sKey = "chkIntersect"
                    sTag = "Intersect"
                Case Inventor.PartFeatureOperationEnum.kNewBodyOperation
                    sKey = "chkNewBody"
                    sTag = "New Body"
                Case Inventor.PartFeatureOperationEnum.kSurfaceOperation
                    sKey = "chkSurface"
                    sTag = "Surface"
            End Select
            'Only a distance extent has a size
            If oExtrude.ExtentType = Inventor.PartFeatureExtentEnum.kDistanceExtent Then
                sTag = sTag & " " & CType(oExtrude.Extent, Inventor.DistanceExtent).Distance.Expression
            End If
            If RegistryReader.GetRegValue(sKey) Then
                SetTag(oExtrude, sTag, sExclusion, oTags)
            End If
        Next

        If RegistryReader.GetRegValue("chkRevolution") Then
            Dim oRevolve As Inventor.RevolveFeature
            For Each oRevolve In oFeatures.RevolveFeatures
                Dim sTag As String = "Revolve"
                'Only an angle extent has a size
                If oRevolve.ExtentType = Inventor.PartFeatureExtentEnum.kAngleExtent Then
                    sTag = sTag & " " & CType(oRevolve.Extent, Inventor.AngleExtent).Angle.Expression
                End If
                SetTag(oRevolve, sTag, sExclusion, oTags)
            Next
        End If

        If RegistryReader.GetRegValue("chkChamfer") Then
            Dim oChamfer As Inventor.ChamferFeature
            For Each oChamfer In oFeatures.ChamferFeatures
                SetTag(oChamfer, "Chamfer " & oChamfer.Definition.Distance.Expression, sExclusion, oTags)
            Next
        End If

        If RegistryReader.GetRegValue("chkThread") Then
            Dim oThread As Inventor.ThreadFeature
            For Each oThread In oFeatures.ThreadFeatures
                SetTag(oThread, "Thread " & oThread.ThreadInfo.ThreadDesignation, sExclusion, oTags)
            Next
        End If

    End Sub


    '----------------------------------------------------------------------------------------------------------------
    'Function:      Preserve_Tag
    'Description:   Puts the exclusion character before every feature name (bPreserve True), or takes it off
    '               every name that begins with it (bPreserve False)
    'Called by:     Sub<FeatureRenameSettings.btnPreserveTags_Click>, Sub<FeatureRenameSettings.btnUnPreserve_Click>
    'Calls:         Function: RegistryReader.GetRegValue
    '----------------------------------------------------------------------------------------------------------------

    Public Sub Preserve_Tag(ByVal oApp As Inventor.Application, ByVal bPreserve As Boolean)
        Dim oPart As Inventor.PartDocument = ActivePart(oApp)
        If oPart Is Nothing Then Exit Sub

        Dim sExclusion As String = ExclusionChar()
        Dim oFeature As Inventor.PartFeature
        For Each oFeature In oPart.ComponentDefinition.Features
            If bPreserve And Not oFeature.Name.StartsWith(sExclusion) Then
                oFeature.Name = sExclusion & oFeature.Name
            ElseIf Not bPreserve And oFeature.Name.StartsWith(sExclusion) Then
                oFeature.Name = oFeature.Name.Substring(sExclusion.Length)
            End If
        Next
    End Sub


    '----------------------------------------------------------------------------------------------------------------
    'Function:      ActivePart
    'Description:   Returns the active document when it is a part, else Nothing
    '----------------------------------------------------------------------------------------------------------------

    Private Function ActivePart(ByVal oApp As Inventor.Application) As Inventor.PartDocument
        If oApp.ActiveDocument Is Nothing Then Return Nothing
        If oApp.ActiveDocument.DocumentType <> Inventor.DocumentTypeEnum.kPartDocumentObject Then Return Nothing
        Return oApp.ActiveDocument
    End Function


    '----------------------------------------------------------------------------------------------------------------
    'Function:      ExclusionChar
    'Description:   "." when Period is chosen, else "~"
    '----------------------------------------------------------------------------------------------------------------

    Private Function ExclusionChar() As String
        If RegistryReader.GetRegValue("optPeriod") Then Return "."
        Return "~"
    End Function


    '----------------------------------------------------------------------------------------------------------------
    'Function:      SetTag
    'Description:   Names the feature by its tag, numbered " (2)", " (3)"... when the tag was already given in
    '               this run. A name that begins with the exclusion character is kept.
    '----------------------------------------------------------------------------------------------------------------

    Private Sub SetTag(ByVal oFeature As Inventor.PartFeature, ByVal sTag As String, ByVal sExclusion As String, _
                       ByVal oTags As List(Of String))
        If oFeature.Name.StartsWith(sExclusion) Then Exit Sub

        Dim sName As String = sTag
        Dim iCount As Integer = 1
        While oTags.Contains(sName)
            iCount = iCount + 1
            sName = sTag & " (" & iCount & ")"
        End While
        oTags.Add(sName)
        oFeature.Name = sName
    End Sub

End Module
