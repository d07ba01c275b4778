' Stand-in for Inventor (see Application.vb): documents, and the features of a part with the sizes
' that the add-in reads.

Namespace Inventor

    Public Enum DocumentTypeEnum
        kPartDocumentObject
        kAssemblyDocumentObject
    End Enum

    Public Enum HoleTypeEnum
        kDrilledHole
        kCounterBoreHole
        kSpotFaceHole
        kCounterSinkHole
    End Enum

    Public Enum PartFeatureOperationEnum
        kJoinOperation
        kCutOperation
        kIntersectOperation
        kNewBodyOperation
        kSurfaceOperation
    End Enum

    Public Enum PartFeatureExtentEnum
        kDistanceExtent
        kThroughAllExtent
        kAngleExtent
        kFullSweepExtent
    End Enum

    Public Class _Document
        Public Sub New(ByVal documentType As DocumentTypeEnum)
            Me.DocumentType = documentType
        End Sub

        Public ReadOnly Property DocumentType() As DocumentTypeEnum
    End Class

    Public Class PartDocument
        Inherits _Document

        Public Sub New()
            MyBase.New(DocumentTypeEnum.kPartDocumentObject)
        End Sub

        Public ReadOnly Property ComponentDefinition() As New PartComponentDefinition
    End Class

    Public Class PartComponentDefinition
        Public ReadOnly Property Features() As New PartFeatures
    End Class

    ''' <summary>
    ''' All features of a part in the order they were added, numbered from 1, and each kind apart.
    ''' </summary>
    Public Class PartFeatures
        Implements IEnumerable

        Private ReadOnly m_features As New List(Of PartFeature)

        ''' <summary>
        ''' Adds a feature under Inventor's default name: its kind and the next number of that kind,
        ''' such as Hole1.
        ''' </summary>
        Public Function Add(ByVal feature As PartFeature) As PartFeature
            ' Inventor's PartFeatures has no Add that takes a finished feature, because each kind
            ' is created through its own collection; this stub names and stores whatever it is
            ' given.
            feature.Name = feature.Kind & (m_features.Where(Function(f) f.Kind = feature.Kind).Count() + 1)
            m_features.Add(feature)
            Return feature
        End Function

        Public ReadOnly Property Item(ByVal Index As Integer) As PartFeature
            Get
                Return m_features(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_features.Count
            End Get
        End Property

        Public ReadOnly Property HoleFeatures() As IEnumerable(Of HoleFeature)
            Get
                ' In Inventor, HoleFeatures and the other kind properties return collection
                ' objects with their own Add methods and Item; here each is only a filtered
                ' sequence over the one list.
                Return m_features.OfType(Of HoleFeature)()
            End Get
        End Property

        Public ReadOnly Property ExtrudeFeatures() As IEnumerable(Of ExtrudeFeature)
            Get
                Return m_features.OfType(Of ExtrudeFeature)()
            End Get
        End Property

        Public ReadOnly Property RevolveFeatures() As IEnumerable(Of RevolveFeature)
            Get
                Return m_features.OfType(Of RevolveFeature)()
            End Get
        End Property

        Public ReadOnly Property ChamferFeatures() As IEnumerable(Of ChamferFeature)
            Get
                Return m_features.OfType(Of ChamferFeature)()
            End Get
        End Property

        Public ReadOnly Property ThreadFeatures() As IEnumerable(Of ThreadFeature)
            Get
                Return m_features.OfType(Of ThreadFeature)()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_features.GetEnumerator()
        End Function
    End Class

    Public MustInherit Class PartFeature
        ''' <summary>The start of the feature's default name.</summary>
        Friend ReadOnly Kind As String

        Protected Sub New(ByVal kind As String)
            Me.Kind = kind
        End Sub

        Public Property Name() As String
    End Class

    Public Class Parameter
        Public Sub New(ByVal expression As String)
            Me.Expression = expression
        End Sub

        Public Property Expression() As String
    End Class

    Public Class HoleFeature
        Inherits PartFeature

        Public Sub New(ByVal holeType As HoleTypeEnum, ByVal diameter As String)
            MyBase.New("Hole")
            Me.HoleType = holeType
            HoleDiameter = New Parameter(diameter)
        End Sub

        Public ReadOnly Property HoleType() As HoleTypeEnum
        Public ReadOnly Property HoleDiameter() As Parameter
    End Class

    Public Class DistanceExtent
        Public Sub New(ByVal distance As String)
            Me.Distance = New Parameter(distance)
        End Sub

        Public ReadOnly Property Distance() As Parameter
    End Class

    Public Class AngleExtent
        Public Sub New(ByVal angle As String)
            Me.Angle = New Parameter(angle)
        End Sub

        Public ReadOnly Property Angle() As Parameter
    End Class

    ''' <summary>
    ''' An extrusion over a DistanceExtent, or through all when its Extent is Nothing.
    ''' </summary>
    Public Class ExtrudeFeature
        Inherits PartFeature

        Public Sub New(ByVal operation As PartFeatureOperationEnum, ByVal extent As DistanceExtent)
            MyBase.New("Extrusion")
            Me.Operation = operation
            Me.Extent = extent
        End Sub

        Public ReadOnly Property Operation() As PartFeatureOperationEnum
        Public Property Extent() As Object

        Public ReadOnly Property ExtentType() As PartFeatureExtentEnum
            Get
                ' A Nothing extent is reported as through all here, whereas in Inventor Extent
                ' returns a ThroughAllExtent object for that case.
                Return If(Extent Is Nothing, PartFeatureExtentEnum.kThroughAllExtent, PartFeatureExtentEnum.kDistanceExtent)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A revolution over an AngleExtent, or a full turn when its Extent is Nothing.
    ''' </summary>
    Public Class RevolveFeature
        Inherits PartFeature

        Public Sub New(ByVal extent As AngleExtent)
            MyBase.New("Revolution")
            Me.Extent = extent
        End Sub

        Public Property Extent() As Object

        Public ReadOnly Property ExtentType() As PartFeatureExtentEnum
            Get
                ' Likewise a Nothing extent is reported as a full sweep, where Inventor's Extent
                ' returns a FullSweepExtent object.
                Return If(Extent Is Nothing, PartFeatureExtentEnum.kFullSweepExtent, PartFeatureExtentEnum.kAngleExtent)
            End Get
        End Property
    End Class

    Public Class ChamferDefinition
        Public Sub New(ByVal distance As String)
            Me.Distance = New Parameter(distance)
        End Sub

        Public ReadOnly Property Distance() As Parameter
    End Class

    Public Class ChamferFeature
        Inherits PartFeature

        Public Sub New(ByVal distance As String)
            MyBase.New("Chamfer")
            Definition = New ChamferDefinition(distance)
        End Sub

        Public ReadOnly Property Definition() As ChamferDefinition
    End Class

    Public Class ThreadInfo
        Public Property ThreadDesignation() As String
    End Class

    Public Class ThreadFeature
        Inherits PartFeature

        Public Sub New(ByVal designation As String)
            MyBase.New("Thread")
            ThreadInfo = New ThreadInfo With {.ThreadDesignation = designation}
        End Sub

        Public ReadOnly Property ThreadInfo() As ThreadInfo
    End Class

End Namespace
