''' <summary>
''' Renaming the features of the active part, from Inventor's model events and from the dialog.
''' </summary>
Public Class RenameTests

    <Fact>
    Public Sub NewFeatureInAutoModeTagsEveryKind()
        Using session As New InventorSession()
            ' Features added straight to the collection raise no event; only the last goes through
            ' session.Add and fires OnNewFeature, so all twelve new names show that auto mode
            ' retags every feature of the part, not only the new one.
            Dim features = session.Part.ComponentDefinition.Features
            features.Add(New HoleFeature(HoleTypeEnum.kDrilledHole, "5 mm"))
            features.Add(New HoleFeature(HoleTypeEnum.kCounterBoreHole, "6.6 mm"))
            features.Add(New HoleFeature(HoleTypeEnum.kSpotFaceHole, "8 mm"))
            features.Add(New HoleFeature(HoleTypeEnum.kCounterSinkHole, "4 mm"))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kJoinOperation, New DistanceExtent("20 mm")))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kCutOperation, New DistanceExtent("5 mm")))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kIntersectOperation, New DistanceExtent("2 mm")))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kNewBodyOperation, New DistanceExtent("3 mm")))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kSurfaceOperation, New DistanceExtent("4 mm")))
            features.Add(New RevolveFeature(New AngleExtent("90 deg")))
            features.Add(New ChamferFeature("1 mm"))
            session.Add(New ThreadFeature("M10x1.5"))

            ' Each tag is a word for the kind followed by the size expression as written, e.g. a
            ' counterbore with "6.6 mm" gives "C'Bore 6.6 mm"; a thread uses its designation
            ' instead.
            Assert.Equal({"Drilled 5 mm", "C'Bore 6.6 mm", "S'Face 8 mm", "C'Sink 4 mm", _
                          "Join 20 mm", "Cut 5 mm", "Intersect 2 mm", "New Body 3 mm", "Surface 4 mm", _
                          "Revolve 90 deg", "Chamfer 1 mm", "Thread M10x1.5"}, session.Names())
        End Using
    End Sub

    <Fact>
    Public Sub NothingRenamedBeforeFeatureInOffModeOrOutsideAPart()
        Using session As New InventorSession()
            Dim hole = session.Part.ComponentDefinition.Features.Add(New HoleFeature(HoleTypeEnum.kDrilledHole, "5 mm"))
            ' A kBefore event must not rename, so the default name Hole1 stays.
            session.Inventor.ModelingEvents.FireOnNewFeature(session.Part, hole, EventTimingEnum.kBefore)
            Assert.Equal({"Hole1"}, session.Names())

            ' With an assembly active, neither a new-feature event without a feature, nor Apply in
            ' one-time mode, nor preserving tags touches the part's features.
            Dim assembly As New _Document(DocumentTypeEnum.kAssemblyDocumentObject)
            session.Inventor.ActiveDocument = assembly
            session.Inventor.ModelingEvents.FireOnNewFeature(assembly, Nothing, EventTimingEnum.kAfter)
            session.Choose("btnApply", "optOneTime")
            session.Choose("btnPreserveTags")
            Assert.Equal({"Hole1"}, session.Names())

            session.Inventor.ActiveDocument = session.Part
            ' In off mode even a kAfter event leaves the new hole under its default name Hole2.
            session.Choose("btnApply", "optOff")
            session.Add(New HoleFeature(HoleTypeEnum.kDrilledHole, "6 mm"))
            Assert.Equal({"Hole1", "Hole2"}, session.Names())
        End Using
    End Sub

    <Fact>
    Public Sub FeatureChangeGivesNewTag()
        Using session As New InventorSession()
            Dim cut As ExtrudeFeature = session.Add(New ExtrudeFeature(PartFeatureOperationEnum.kCutOperation, New DistanceExtent("5 mm")))
            ' After the extent changes from 5 mm to 8 mm, OnFeatureChange must retag the feature
            ' from its current size.
            cut.Extent = New DistanceExtent("8 mm")
            session.Inventor.ModelingEvents.FireOnFeatureChange(session.Part, cut, EventTimingEnum.kAfter)
            Assert.Equal({"Cut 8 mm"}, session.Names())
        End Using
    End Sub

    <Fact>
    Public Sub RulesOfTheTags()
        Using session As New InventorSession()
            ' With optEnable, a hole tag gains the word Hole. With chkCut cleared, the cut keeps
            ' Extrusion1. Through-all joins and a full-sweep revolve have no size, giving "Join"
            ' and "Revolve". A name starting with "." is kept, and the second plain "Join" becomes
            ' "Join (2)" so that the names stay distinct.
            session.Choose("btnApply", "optEnable", "-chkCut")
            Dim features = session.Part.ComponentDefinition.Features
            features.Add(New HoleFeature(HoleTypeEnum.kCounterBoreHole, "6.6 mm"))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kCutOperation, New DistanceExtent("5 mm")))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kJoinOperation, Nothing))
            features.Add(New ExtrudeFeature(PartFeatureOperationEnum.kJoinOperation, Nothing)).Name = ".Mine"
            features.Add(New RevolveFeature(Nothing))
            session.Add(New ExtrudeFeature(PartFeatureOperationEnum.kJoinOperation, Nothing))

            Assert.Equal({"C'Bore Hole 6.6 mm", "Extrusion1", "Join", ".Mine", "Revolve", "Join (2)"}, session.Names())
        End Using
    End Sub

    <Fact>
    Public Sub ApplyRenamesInOneTimeModeButOnlySavesInAuto()
        Using session As New InventorSession()
            session.Part.ComponentDefinition.Features.Add(New ChamferFeature("1 mm"))
            ' Apply in auto mode only saves and leaves the existing chamfer's name alone, while
            ' Apply in one-time mode retags it at once.
            session.Choose("btnApply", "optAuto")
            Assert.Equal({"Chamfer1"}, session.Names())
            session.Choose("btnApply", "optOneTime")
            Assert.Equal({"Chamfer 1 mm"}, session.Names())
        End Using
    End Sub

    <Fact>
    Public Sub OkayInOneTimeModeClosesAndRenames()
        Using session As New InventorSession()
            session.Part.ComponentDefinition.Features.Add(New ChamferFeature("1 mm"))
            ' Okay in one-time mode both renames and closes the dialog.
            session.Choose("btnOkay", "optOneTime")
            Assert.Empty(System.Windows.Forms.Application.OpenForms.OfType(Of Feature_Rename.FeatureRenameSettings))
            Assert.Equal({"Chamfer 1 mm"}, session.Names())
        End Using
    End Sub

    <Fact>
    Public Sub PreserveThenOverwriteTagsWithTilde()
        Using session As New InventorSession()
            Dim features = session.Part.ComponentDefinition.Features
            features.Add(New ChamferFeature("1 mm"))
            features.Add(New ThreadFeature("M6")).Name = "~Mine"
            ' Preserving with optTilde puts "~" before each name but adds no second "~" to
            ' "~Mine"; unpreserving strips the leading "~" from every name, including the user's
            ' own.
            session.Choose("btnPreserveTags", "optTilde")
            Assert.Equal({"~Chamfer1", "~Mine"}, session.Names())
            session.Choose("btnUnPreserve")
            Assert.Equal({"Chamfer1", "Mine"}, session.Names())
        End Using
    End Sub

End Class
