Imports Microsoft.Win32

''' <summary>
''' Loading the add-in, its button, and its settings dialog.
''' </summary>
Public Class AddInTests

    ''' <summary>
    ''' Internal name of the toolbar the add-in makes in the classic style; the ribbon test requires
    ''' it to be absent, and the classic tests look the bar up by this key.
    ''' </summary>
    Private Const Toolbar As String = "AlleRel:FeatureRename:FeatureRenameToolbar"

    ''' <summary>
    ''' Walks the part ribbon's Model tab to its Modify panel and returns that panel's command
    ''' controls, which stay empty in the classic style.
    ''' </summary>
    Private Shared Function ModifyPanel(ByVal session As InventorSession) As List(Of ControlDefinition)
        Return session.Inventor.UserInterfaceManager.Ribbons("Part").RibbonTabs("id_TabModel").RibbonPanels("id_PanelP_ModelModify").CommandControls
    End Function

    ''' <summary>
    ''' Command bar controls are numbered from 1, so Range(1, Count) visits each one; the result is
    ''' their internal names in bar order.
    ''' </summary>
    Private Shared Function Buttons(ByVal bar As CommandBar) As String()
        Return Enumerable.Range(1, bar.Controls.Count).Select(Function(i) bar.Controls.Item(i).ControlDefinition.InternalName).ToArray()
    End Function

    <Fact>
    Public Sub RibbonStylePutsButtonOnPartModifyPanel()
        Using session As New InventorSession(InterfaceStyleEnum.kRibbonInterface)
            ' Single() also requires exactly one control on the panel, so a button added twice
            ' fails here.
            Assert.Equal("AlleRel:Feature_Rename:FeatureRenameCmdBtn", ModifyPanel(session).Single().InternalName)
            Assert.False(session.Inventor.UserInterfaceManager.CommandBars.ContainsKey(Toolbar))
        End Using
    End Sub

    <Fact>
    Public Sub ClassicStylePutsButtonOnPanelBarAndOwnToolbar()
        Using session As New InventorSession(InterfaceStyleEnum.kClassicInterface)
            Dim userInterface = session.Inventor.UserInterfaceManager
            Dim part = userInterface.Environments("PMxPartEnvironment")
            Dim panelBar = part.PanelBar.DefaultCommandBar
            Assert.Equal({"AlleRel:Feature_Rename:FeatureRenameCmdBtn"}, Buttons(panelBar))
            ' The button must open its own group on the panel bar.
            Assert.True(panelBar.Controls.Item(1).GroupBegins)
            Dim own = userInterface.CommandBars(Toolbar)
            Assert.Equal({"AlleRel:Feature_Rename:FeatureRenameCmdBtn"}, Buttons(own))
            Assert.True(own.Visible)
            ' The add-in's toolbar must also be listed in the part panel bar's CommandBarList,
            ' besides being visible on its own.
            Assert.Contains(own, part.PanelBar.CommandBarList)
            Assert.Empty(ModifyPanel(session))
        End Using
    End Sub

    <Fact>
    Public Sub ResetRibbonPutsButtonBack()
        Using session As New InventorSession(InterfaceStyleEnum.kRibbonInterface)
            ' After the ribbon is reset, the add-in must put its button back; Single fails if it
            ' is missing or doubled.
            session.Inventor.UserInterfaceManager.ResetRibbonInterface()
            Assert.Single(ModifyPanel(session))
        End Using
    End Sub

    <Fact>
    Public Sub ResetCommandBarsAndEnvironmentsPutButtonBack()
        Using session As New InventorSession(InterfaceStyleEnum.kClassicInterface)
            Dim userInterface = session.Inventor.UserInterfaceManager
            Dim part = userInterface.Environments("PMxPartEnvironment")
            ' After ResetCommandBars, each of the three bars (panel bar, the part's default
            ' toolbar and the add-in's own toolbar) must hold exactly one button again.
            userInterface.ResetCommandBars()
            Assert.Single(Buttons(part.PanelBar.DefaultCommandBar))
            Assert.Single(Buttons(part.DefaultToolBar))
            Assert.Single(Buttons(userInterface.CommandBars(Toolbar)))
            ' Comparing with a one-element array requires the panel bar list to hold the add-in's
            ' toolbar once and nothing else after ResetEnvironments.
            userInterface.ResetEnvironments()
            Assert.Equal({userInterface.CommandBars(Toolbar)}, part.PanelBar.CommandBarList)
        End Using
    End Sub

    <Fact>
    Public Sub ButtonOpensSettingsShowingDefaultsThenSavedValues()
        Using session As New InventorSession()
            Dim settings = session.OpenSettings()
            ' The dialog's owner is the session's Window, whose handle the session passes to the
            ' add-in as Inventor's main frame.
            Assert.Same(session.Window, settings.Owner)
            ' Names of checked radio buttons across all group boxes, in control order; with
            ' nothing saved, they must be optPeriod, optDisable and optAuto, and every grouped
            ' check box starts checked.
            Dim checkedRadios = settings.Controls.OfType(Of GroupBox).SelectMany(Function(g) g.Controls.OfType(Of RadioButton)) _
                .Where(Function(r) r.Checked).Select(Function(r) r.Name)
            Assert.Equal({"optPeriod", "optDisable", "optAuto"}, checkedRadios)
            Assert.All(settings.Controls.OfType(Of GroupBox).SelectMany(Function(g) g.Controls.OfType(Of CheckBox)), _
                       Sub(box) Assert.True(box.Checked))

            ' Apply with three radio choices changed and chkCut cleared; the registry keeps each
            ' option as the string "True", and on reopening the dialog shows the saved values,
            ' while the untouched chkJoin keeps its default.
            session.Choose("btnApply", "optOff", "optEnable", "optTilde", "-chkCut")
            ' Kept in the user's own hive, which a user without administrator rights can write.
            Assert.Equal("True", Registry.CurrentUser.OpenSubKey("Software\AlleRel\Feature_Rename\Settings").GetValue("optOff"))
            Dim reopened = session.OpenSettings()
            Assert.True(InventorSession.Find(Of RadioButton)(reopened, "optOff").Checked)
            Assert.True(InventorSession.Find(Of RadioButton)(reopened, "optEnable").Checked)
            Assert.True(InventorSession.Find(Of RadioButton)(reopened, "optTilde").Checked)
            Assert.False(InventorSession.Find(Of CheckBox)(reopened, "chkCut").Checked)
            Assert.True(InventorSession.Find(Of CheckBox)(reopened, "chkJoin").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutSaving()
        Using session As New InventorSession()
            ' Cancel must close the dialog and write nothing, so the settings key that the session
            ' deleted on start still does not exist.
            session.Choose("btnCancel", "optOff")
            Assert.Empty(System.Windows.Forms.Application.OpenForms.OfType(Of Feature_Rename.FeatureRenameSettings))
            Assert.Null(Registry.CurrentUser.OpenSubKey("Software\AlleRel\Feature_Rename\Settings"))
        End Using
    End Sub

    <Fact>
    Public Sub RegisterWritesAndUnregisterClearsClsidKeys()
        Dim addIn As Type = GetType(Feature_Rename.Feature_Rename.StandardAddInServer)
        Dim clsid As String = "CLSID\{e0a3472a-e471-4591-b7bf-d4b299781b05}"
        Dim category As String = "Implemented Categories\{39AD2B5C-7A29-11D6-8E0A-0010B541CAA8}"
        Feature_Rename.Feature_Rename.StandardAddInServer.Register(addIn)
        Using classKey = Registry.ClassesRoot.OpenSubKey(clsid)
            ' The default value of the CLSID key is the display name; Settings holds AddInType and
            ' LoadOnStartUp as strings, and the Description default starts with the name.
            Assert.Equal("Feature Rename", classKey.GetValue(Nothing))
            Assert.NotNull(classKey.OpenSubKey(category))
            Assert.Equal("Standard", classKey.OpenSubKey("Settings").GetValue("AddInType"))
            Assert.Equal("1", classKey.OpenSubKey("Settings").GetValue("LoadOnStartUp"))
            Assert.StartsWith("Feature Rename", classKey.OpenSubKey("Description").GetValue(Nothing))
        End Using

        ' Unregister need not delete the CLSID key: it must leave an empty default value and
        ' remove the category, Settings and Description subkeys.
        Feature_Rename.Feature_Rename.StandardAddInServer.Unregister(addIn)
        Using classKey = Registry.ClassesRoot.OpenSubKey(clsid)
            Assert.Equal("", classKey.GetValue(Nothing))
            Assert.Null(classKey.OpenSubKey(category))
            Assert.Null(classKey.OpenSubKey("Settings"))
            Assert.Null(classKey.OpenSubKey("Description"))
        End Using
    End Sub

End Class
