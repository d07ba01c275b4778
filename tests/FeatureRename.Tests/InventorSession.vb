Imports Microsoft.Win32

' The tests share the registry and the add-in's Shared application, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays Inventor for one test: a main window and one open part, with nothing saved, and the
''' add-in loaded as Inventor loads it.
''' </summary>
Public Class InventorSession
    Implements IDisposable

    Public ReadOnly Window As New Form
    Public ReadOnly Part As New PartDocument
    Public ReadOnly Inventor As New Inventor.Application

    Public Sub New(Optional ByVal style As InterfaceStyleEnum = InterfaceStyleEnum.kRibbonInterface)
        Registry.CurrentUser.DeleteSubKeyTree("Software\AlleRel\Feature_Rename\Settings", False)
        Inventor.MainFrameHWND = Window.Handle.ToInt32()
        Inventor.ActiveDocument = Part
        Inventor.UserInterfaceManager.InterfaceStyle = style
        Dim addIn As New Feature_Rename.Feature_Rename.StandardAddInServer
        addIn.Activate(New ApplicationAddInSite(Inventor), True)
    End Sub

    ''' <summary>Adds the feature, then raises OnNewFeature after it, as Inventor does.</summary>
    Public Function Add(ByVal feature As PartFeature) As PartFeature
        Part.ComponentDefinition.Features.Add(feature)
        Inventor.ModelingEvents.FireOnNewFeature(Part, feature, EventTimingEnum.kAfter)
        Return feature
    End Function

    Public Function Names() As String()
        Return Part.ComponentDefinition.Features.Cast(Of PartFeature)().Select(Function(f) f.Name).ToArray()
    End Function

    ''' <summary>Clicks the add-in's button and returns the dialog it opens.</summary>
    Public Function OpenSettings() As Feature_Rename.FeatureRenameSettings
        Inventor.CommandManager.ControlDefinitions("AlleRel:Feature_Rename:FeatureRenameCmdBtn").Execute()
        Return System.Windows.Forms.Application.OpenForms.OfType(Of Feature_Rename.FeatureRenameSettings)().Last()
    End Function

    ''' <summary>Opens the dialog, sets the named radio buttons and check boxes, and clicks the named button.</summary>
    Public Sub Choose(ByVal button As String, ByVal ParamArray choices() As String)
        Dim settings As Form = OpenSettings()
        For Each choice In choices
            ' A radio button or a check box; "-" before the name clears it.
            Dim box As Object = Find(Of Control)(settings, choice.TrimStart("-"c))
            box.Checked = Not choice.StartsWith("-")
        Next
        Find(Of Button)(settings, button).PerformClick()
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each settings In System.Windows.Forms.Application.OpenForms.OfType(Of Feature_Rename.FeatureRenameSettings)().ToArray()
            settings.Close()
        Next
        Window.Dispose()
    End Sub
End Class
