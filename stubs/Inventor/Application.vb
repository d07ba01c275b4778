' Stand-in for Inventor, which is not on this machine and is not rebuilt here: the part of its API
' that the add-in calls, plus what the host program (stubs/Host) and the tests need to drive it.
' As in Inventor, a lookup by a name that isn't there throws, command bar controls are numbered
' from 1, and every property returns the same object on every call.

Namespace Inventor

    Public Enum InterfaceStyleEnum
        kClassicInterface
        kRibbonInterface
    End Enum

    Public Enum CommandTypesEnum
        kFileOperationCmdType
    End Enum

    Public Enum ButtonDisplayEnum
        kDisplayTextInLearningMode
    End Enum

    Public Enum CommandBarTypeEnum
        kRegularCommandBarType
    End Enum

    Public Enum EventTimingEnum
        kBefore
        kAfter
    End Enum

    Public Enum HandlingCodeEnum
        ''' <summary>
        ''' This stub has only kEventNotHandled, so a handler here can report nothing else;
        ''' Inventor's enum also has kEventHandled and kEventCanceled.
        ''' </summary>
        kEventNotHandled
    End Enum

    ''' <summary>
    ''' What every add-in implements. Inventor calls Activate when it loads the add-in.
    ''' </summary>
    Public Interface ApplicationAddInServer
        Sub Activate(ByVal AddInSiteObject As ApplicationAddInSite, ByVal FirstTime As Boolean)
        Sub Deactivate()
        ReadOnly Property Automation() As Object
        Sub ExecuteCommand(ByVal CommandID As Integer)
    End Interface

    Public Class ApplicationAddInSite
        Public Sub New(ByVal application As Application)
            Me.Application = application
        End Sub

        Public ReadOnly Property Application() As Application
    End Class

    ''' <summary>
    ''' The running program. Its host sets the main window's handle, the interface style and the
    ''' active document.
    ''' </summary>
    Public Class Application
        Public ReadOnly Property ModelingEvents() As New ModelingEvents
        Public ReadOnly Property UserInterfaceManager() As New UserInterfaceManager
        Public ReadOnly Property CommandManager() As New CommandManager
        ''' <summary>
        ''' This property can be set here so that the host can supply its window's handle; in
        ''' Inventor, MainFrameHWND is read-only.
        ''' </summary>
        Public Property MainFrameHWND() As Integer
        ''' <summary>
        ''' This property can be set here so that the host can choose the part; Inventor's
        ''' ActiveDocument is read-only and changes only when a document is opened or activated.
        ''' </summary>
        Public Property ActiveDocument() As _Document
    End Class

    ''' <summary>
    ''' This stub has no members, unlike Inventor's NameValueMap, which holds named values; every
    ''' event here passes a new, empty one.
    ''' </summary>
    Public Class NameValueMap
    End Class

    ''' <summary>
    ''' In this stub it is a List that can be changed and is numbered from 0; Inventor's
    ''' ObjectsEnumerator is read-only and numbered from 1.
    ''' </summary>
    Public Class ObjectsEnumerator
        Inherits List(Of Object)

        Public Sub New(ByVal items As IEnumerable)
            MyBase.New(items.Cast(Of Object)())
        End Sub
    End Class

    ''' <summary>
    ''' Raised by the host before and after it adds or changes a feature.
    ''' </summary>
    Public Class ModelingEvents
        Public Event OnNewFeature(ByVal DocumentObject As _Document, ByVal Feature As PartFeature, _
            ByVal BeforeOrAfter As EventTimingEnum, ByVal Context As NameValueMap, ByRef HandlingCode As HandlingCodeEnum)
        Public Event OnFeatureChange(ByVal DocumentObject As _Document, ByVal Feature As PartFeature, _
            ByVal BeforeOrAfter As EventTimingEnum, ByVal Context As NameValueMap, ByRef HandlingCode As HandlingCodeEnum)

        Public Sub FireOnNewFeature(ByVal document As _Document, ByVal feature As PartFeature, ByVal beforeOrAfter As EventTimingEnum)
            Dim handlingCode As HandlingCodeEnum = HandlingCodeEnum.kEventNotHandled
            RaiseEvent OnNewFeature(document, feature, beforeOrAfter, New NameValueMap, handlingCode)
        End Sub

        Public Sub FireOnFeatureChange(ByVal document As _Document, ByVal feature As PartFeature, ByVal beforeOrAfter As EventTimingEnum)
            Dim handlingCode As HandlingCodeEnum = HandlingCodeEnum.kEventNotHandled
            RaiseEvent OnFeatureChange(document, feature, beforeOrAfter, New NameValueMap, handlingCode)
        End Sub
    End Class

    Public Class UserInterfaceEvents
        Public Event OnResetCommandBars(ByVal CommandBars As ObjectsEnumerator, ByVal Context As NameValueMap)
        Public Event OnResetEnvironments(ByVal Environments As ObjectsEnumerator, ByVal Context As NameValueMap)
        Public Event OnResetRibbonInterface(ByVal Context As NameValueMap)

        Friend Sub FireOnResetCommandBars(ByVal commandBars As ObjectsEnumerator)
            RaiseEvent OnResetCommandBars(commandBars, New NameValueMap)
        End Sub

        Friend Sub FireOnResetEnvironments(ByVal environments As ObjectsEnumerator)
            RaiseEvent OnResetEnvironments(environments, New NameValueMap)
        End Sub

        Friend Sub FireOnResetRibbonInterface()
            RaiseEvent OnResetRibbonInterface(New NameValueMap)
        End Sub
    End Class

    ''' <summary>
    ''' Holds what Inventor offers a part: ribbon "Part" with tab "id_TabModel" and panel
    ''' "id_PanelP_ModelModify", and environment "PMxPartEnvironment", whose panel bar command bar
    ''' and default toolbar are in CommandBars. Each Reset clears its part, then raises its event.
    ''' </summary>
    Public Class UserInterfaceManager
        Public ReadOnly Property UserInterfaceEvents() As New UserInterfaceEvents
        Public Property InterfaceStyle() As InterfaceStyleEnum
        Public ReadOnly Property Ribbons() As New Dictionary(Of String, Ribbon)
        Public ReadOnly Property Environments() As New Dictionary(Of String, Environment)
        Public ReadOnly Property CommandBars() As New CommandBars

        Public Sub New()
            Dim modelTab As New RibbonTab
            modelTab.RibbonPanels.Add("id_PanelP_ModelModify", New RibbonPanel)
            Dim partRibbon As New Ribbon
            partRibbon.RibbonTabs.Add("id_TabModel", modelTab)
            Ribbons.Add("Part", partRibbon)
            Environments.Add("PMxPartEnvironment", New Environment( _
                CommandBars.Add("Part Features", "PartPanelBar"), CommandBars.Add("Part Standard", "PartToolBar")))
        End Sub

        Public Sub ResetRibbonInterface()
            For Each partRibbon In Ribbons.Values
                For Each ribbonTab In partRibbon.RibbonTabs.Values
                    For Each panel In ribbonTab.RibbonPanels.Values
                        panel.CommandControls.Clear()
                    Next
                Next
            Next
            UserInterfaceEvents.FireOnResetRibbonInterface()
        End Sub

        Public Sub ResetCommandBars()
            For Each bar In CommandBars.Values
                bar.Controls.Clear()
            Next
            UserInterfaceEvents.FireOnResetCommandBars(New ObjectsEnumerator(CommandBars.Values))
        End Sub

        Public Sub ResetEnvironments()
            For Each partEnvironment In Environments.Values
                partEnvironment.PanelBar.CommandBarList.Clear()
            Next
            UserInterfaceEvents.FireOnResetEnvironments(New ObjectsEnumerator(Environments.Values))
        End Sub
    End Class

    Public Class Ribbon
        Public ReadOnly Property RibbonTabs() As New Dictionary(Of String, RibbonTab)
    End Class

    Public Class RibbonTab
        Public ReadOnly Property RibbonPanels() As New Dictionary(Of String, RibbonPanel)
    End Class

    Public Class RibbonPanel
        Public ReadOnly Property CommandControls() As New CommandControls
    End Class

    Public Class CommandControls
        Inherits List(Of ControlDefinition)

        ''' <summary>
        ''' UseLargeIcon and ShowText are ignored, the definition itself is stored, and nothing is
        ''' returned; Inventor's AddButton returns the new CommandControl.
        ''' </summary>
        Public Sub AddButton(ByVal ButtonDefinition As ButtonDefinition, Optional ByVal UseLargeIcon As Boolean = False, _
                             Optional ByVal ShowText As Boolean = True)
            Add(ButtonDefinition)
        End Sub
    End Class

    Public Class Environment
        Public Sub New(ByVal panelBarCommandBar As CommandBar, ByVal toolBar As CommandBar)
            PanelBar = New PanelBar(panelBarCommandBar)
            DefaultToolBar = toolBar
        End Sub

        Public ReadOnly Property PanelBar() As PanelBar
        Public ReadOnly Property DefaultToolBar() As CommandBar
    End Class

    Public Class PanelBar
        Public Sub New(ByVal defaultCommandBar As CommandBar)
            Me.DefaultCommandBar = defaultCommandBar
        End Sub

        Public ReadOnly Property DefaultCommandBar() As CommandBar
        ''' <summary>The command bars shown with this environment.</summary>
        Public ReadOnly Property CommandBarList() As New List(Of CommandBar)
    End Class

    ''' <summary>
    ''' The command bars by internal name.
    ''' </summary>
    Public Class CommandBars
        Inherits Dictionary(Of String, CommandBar)

        Public Overloads Function Add(ByVal DisplayName As String, ByVal InternalName As String, _
                                      Optional ByVal CommandBarType As CommandBarTypeEnum = CommandBarTypeEnum.kRegularCommandBarType, _
                                      Optional ByVal ClientId As String = "") As CommandBar
            Dim bar As New CommandBar(DisplayName, InternalName)
            Add(InternalName, bar)
            Return bar
        End Function
    End Class

    Public Class CommandBar
        Public Sub New(ByVal displayName As String, ByVal internalName As String)
            Me.DisplayName = displayName
            Me.InternalName = internalName
        End Sub

        Public ReadOnly Property DisplayName() As String
        Public ReadOnly Property InternalName() As String
        Public Property Visible() As Boolean
        Public ReadOnly Property Controls() As New CommandBarControls
    End Class

    ''' <summary>
    ''' The controls of a command bar, numbered from 1. Before = 0 adds at the end.
    ''' </summary>
    Public Class CommandBarControls
        Private ReadOnly m_controls As New List(Of CommandBarControl)

        Public Function AddButton(ByVal ButtonDefinition As ButtonDefinition, Optional ByVal Before As Integer = 0) As CommandBarControl
            Dim control As New CommandBarControl(ButtonDefinition)
            If Before > 0 Then m_controls.Insert(Before - 1, control) Else m_controls.Add(control)
            Return control
        End Function

        Public ReadOnly Property Item(ByVal Index As Integer) As CommandBarControl
            Get
                Return m_controls(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_controls.Count
            End Get
        End Property

        Friend Sub Clear()
            m_controls.Clear()
        End Sub
    End Class

    Public Class CommandBarControl
        Public Sub New(ByVal controlDefinition As ControlDefinition)
            Me.ControlDefinition = controlDefinition
        End Sub

        Public ReadOnly Property ControlDefinition() As ControlDefinition
        Public Property GroupBegins() As Boolean
    End Class

    Public Class CommandManager
        Public ReadOnly Property ControlDefinitions() As New ControlDefinitions
        Public ReadOnly Property CommandCategories() As New CommandCategories
    End Class

    ''' <summary>
    ''' The command definitions by internal name: a second one under the same name throws.
    ''' </summary>
    Public Class ControlDefinitions
        Inherits Dictionary(Of String, ControlDefinition)

        ''' <summary>
        ''' This stub keeps only the two names; the classification, client id, texts, icons and
        ''' display style are ignored, whereas Inventor keeps them on the new definition.
        ''' </summary>
        Public Function AddButtonDefinition(ByVal DisplayName As String, ByVal InternalName As String, _
                                            ByVal Classification As CommandTypesEnum, ByVal ClientId As String, _
                                            ByVal DescriptionText As String, ByVal ToolTipText As String, _
                                            ByVal StandardIcon As Object, ByVal LargeIcon As Object, _
                                            ByVal ButtonDisplay As ButtonDisplayEnum) As ButtonDefinition
            Dim definition As New ButtonDefinition(DisplayName, InternalName)
            Add(InternalName, definition)
            Return definition
        End Function
    End Class

    Public Class CommandCategories
        Inherits Dictionary(Of String, CommandCategory)

        Public Overloads Function Add(ByVal DisplayName As String, ByVal InternalName As String, ByVal ClientId As String) As CommandCategory
            Dim category As New CommandCategory
            Add(InternalName, category)
            Return category
        End Function
    End Class

    Public Class CommandCategory
        Inherits List(Of ControlDefinition)
    End Class

    Public MustInherit Class ControlDefinition
        Protected Sub New(ByVal displayName As String, ByVal internalName As String)
            Me.DisplayName = displayName
            Me.InternalName = internalName
        End Sub

        Public ReadOnly Property DisplayName() As String
        Public ReadOnly Property InternalName() As String

        ''' <summary>Runs the command, as a click on its control does.</summary>
        Public MustOverride Sub Execute()
    End Class

    Public Class ButtonDefinition
        Inherits ControlDefinition

        Public Event OnExecute(ByVal Context As NameValueMap)

        Public Sub New(ByVal displayName As String, ByVal internalName As String)
            MyBase.New(displayName, internalName)
        End Sub

        Public Overrides Sub Execute()
            RaiseEvent OnExecute(New NameValueMap)
        End Sub
    End Class

End Namespace
