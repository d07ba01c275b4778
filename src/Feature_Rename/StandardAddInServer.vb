Imports System
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Inventor
Imports stdole
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Diagnostics
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility.VB6

Namespace Feature_Rename
'''
''' Summary of StandardAddInServer.
'''
'''
''' This class implements the Standard AddInServer interface.  Inventor calls
''' the Activate and Deactivate methods when loading and unloading the AddIn.
''' This is the main entry point for your AddIn.  When Inventor loads your
''' AddIn it will call the Activate method of the Standard AddInServer interface
''' class that your Add-In inherits from.  This is similar to VB's Form_Load () or
''' any other type object.  When Inventor unloads your AddIn it will call the
'''  Deactivate method.  This is similar to VB's Form_Unload or any other type
''' of object.
'''
''' Inventor will create the AddIn object when the add-in is loaded, calling the Activate
''' method, and destroy the object when the Deactivate method is called.
'''
<ProgId("Feature_Rename.StandardAddInServer"), _
 Guid("e0a3472a-e471-4591-b7bf-d4b299781b05")> _
Public Class StandardAddInServer
    Implements Inventor.ApplicationAddInServer

#Region "Static Variables"

    ' Declare members so they can  be used in all class members.
    Public Shared m_inventorApplication As Inventor.Application
#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Assigning these WithEvents fields connects the Handles methods below.
    ''' </summary>
    Private WithEvents m_FeatureRenameBtn As Inventor.ButtonDefinition
    Private WithEvents m_ModelingEvents As Inventor.ModelingEvents
    Private WithEvents m_userInterfaceEvents As Inventor.UserInterfaceEvents
#End Region

#Region "ApplicationAddInServer Members"

    ' This method is called by Inventor when it loads the addin.
    ' The AddInSiteObject provides access to the Inventor Application object.
    ' The FirstTime flag indicates if the addin is loaded for the first time.

    Sub Activate(ByVal addInSiteObject As Inventor.ApplicationAddInSite, _
                  ByVal firstTime As Boolean) Implements Inventor.ApplicationAddInServer.Activate

        ' Any failure while building the command shows one message and leaves the add-in loaded
        ' without its button.
        Try
            ' Keep a reference to the application object.
            StandardAddInServer.m_inventorApplication = addInSiteObject.Application

            ' Initialize event members.
            m_ModelingEvents = m_inventorApplication.ModelingEvents
            m_userInterfaceEvents = m_inventorApplication.UserInterfaceManager.UserInterfaceEvents

            ' The value of firstTime will be true the first time the addin is loaded for
            ' the current "session" of Inventor.  When firstTime is true you should create
            ' all the user interface objects for your addin (such as the ribbon or menus).

            ' Add FeatureRename button to a variety of places.
            Dim commandCategory As Inventor.CommandCategory
            Dim controlDefs As Inventor.ControlDefinitions

            ' The large icon follows the interface style: 32 pixels for the ribbon and 24 for
            ' classic. If the style query throws, the classic size is kept.
            Dim toolbarIconPixelSize As Integer = 24
            Try
                If m_inventorApplication.UserInterfaceManager.InterfaceStyle = InterfaceStyleEnum.kRibbonInterface Then
                    toolbarIconPixelSize = 32
                Else
                    toolbarIconPixelSize = 24
                End If
            Catch ex As Exception

            End Try


            controlDefs = m_inventorApplication.CommandManager.ControlDefinitions
            ' The small icon is always 16 pixels. The button definition takes IPictureDisp, hence
            ' the conversion.
            Dim ico16 As stdole.IPictureDisp = IconToIPicture(New Drawing.Icon(My.Resources.Feature_Rename_Master, 16, 16))
            Dim icoLarge As stdole.IPictureDisp = IconToIPicture(New Drawing.Icon(My.Resources.Feature_Rename_Master, toolbarIconPixelSize, toolbarIconPixelSize))

            ' Inventor rejects a second definition with the same internal name, so this name must
            ' stay unique. The client id ties the definition to this add-in's CLSID.
            m_FeatureRenameBtn = controlDefs.AddButtonDefinition("Feature Rename", _
                                                                "AlleRel:Feature_Rename:FeatureRenameCmdBtn", _
                                                                CommandTypesEnum.kFileOperationCmdType, _
                                                                addInCLSIDString(), _
                                                                "Opens Feature Rename Config Dialog", _
                                                                "Opens Feature Rename Config Dialog", ico16, icoLarge, _
                                                                ButtonDisplayEnum.kDisplayTextInLearningMode)



            'Add the button definition to the command category.
            commandCategory = _
                m_inventorApplication.CommandManager.CommandCategories.Add( _
                    "Feature_Rename", "AlleRel:Feature_Rename:FeatureRenameCmdCat", addInCLSIDString)
            commandCategory.Add(m_FeatureRenameBtn)

            ' Only add the button to the ribbon and toolbar first time
            If firstTime Then
                'Add to a toolbar.
                Try
                    ' -------------------
                    ' First check to see what interface is in use by the particular environement.
                    ' e.g part interface might be classic and the Drawing might have inherited ribbon
                    ' By using the try catch if it fails we know it's classic as the ribbon hasn't been built yet.

                    If m_inventorApplication.UserInterfaceManager.InterfaceStyle = InterfaceStyleEnum.kClassicInterface Then
                        ' Placement is built only on first load. Later loads rely on Inventor
                        ' keeping it, and the reset handlers below add the button back.
                        CreateClassicInterface()
                    ElseIf m_inventorApplication.UserInterfaceManager.InterfaceStyle = InterfaceStyleEnum.kRibbonInterface Then
                        CreateOrUpdateRibbonUserInterface()
                    End If

                Catch ex As Exception
                    ' Any failure while placing the button falls back to the classic toolbar.
                    CreateClassicInterface()
                End Try
            End If

            m_userInterfaceEvents = m_inventorApplication.UserInterfaceManager.UserInterfaceEvents


        Catch ex As Exception
            MessageBox.Show("Failed to build Commands for Feature Rename")
        End Try
    End Sub

    Private Sub CreateOrUpdateRibbonUserInterface()
        ' -----
        ' Add a button to the ribbon
        '-------
        Dim partRibbon As Ribbon
        ' The ribbon, tab and panel names must match Inventor's Part ribbon. A missing one throws,
        ' and Activate then falls back to the classic interface.
        partRibbon = m_inventorApplication.UserInterfaceManager.Ribbons("Part")

        ' Get the Tab object for the new ribbon.
        Dim oRibbonTab As RibbonTab
        oRibbonTab = partRibbon.RibbonTabs("id_TabModel")

        ' Get the RibbonPanel object from the tab
        Dim oRibbonPanel As RibbonPanel
        oRibbonPanel = oRibbonTab.RibbonPanels("id_PanelP_ModelModify")

        ' Small icon with its text shown. This also runs after a ribbon reset to put the button
        ' back.
        oRibbonPanel.CommandControls.AddButton(m_FeatureRenameBtn, False, True)
    End Sub

    ''' <summary>
    ''' Adds the button to the part panel bar and to a toolbar owned by this add-in, reusing that
    ''' toolbar when it already exists.
    ''' </summary>
    Private Sub CreateClassicInterface()


        ' -------------
        ' Assemble Classic Interface
        ' -------------

        Dim oCmdBar As CommandBar
        Dim oCmdBar2 As CommandBar
        ' Set a reference to the UserInterfaceManager.
        Dim userInterfaceManager As Inventor.UserInterfaceManager
        userInterfaceManager = m_inventorApplication.UserInterfaceManager

        Dim oEnviron As Inventor.Environment
        oEnviron = userInterfaceManager.Environments.Item("PMxPartEnvironment")

        'Add button to Standard Toolest
        oCmdBar = oEnviron.PanelBar.DefaultCommandBar
        ' The following line marks the last control as the start of a group, which treats the
        ' button just added as that last control.
        oCmdBar.Controls.AddButton(m_FeatureRenameBtn, 0)

        'Start new tool group
        oCmdBar.Controls.Item(oCmdBar.Controls.Count).GroupBegins = True

        ' Item throws when the toolbar does not exist. The empty catch leaves this Nothing, so the
        ' toolbar is created only once and its internal name is never added twice.
        oCmdBar2 = Nothing
        Try
            ' Get the command bar
            oCmdBar2 = userInterfaceManager.CommandBars.Item("AlleRel:FeatureRename:FeatureRenameToolbar")

        Catch ex As Exception

        End Try


        If oCmdBar2 Is Nothing Then
            oCmdBar2 = userInterfaceManager.CommandBars.Add( _
                        "Feature Rename", "AlleRel:FeatureRename:FeatureRenameToolbar", _
                      Inventor.CommandBarTypeEnum.kRegularCommandBarType, _
                       addInCLSIDString)
        End If


        'Add button to toolbar
        oCmdBar2.Controls.AddButton(m_FeatureRenameBtn, 0)
        oCmdBar2.Visible = True

        ' Listing the toolbar in the part environment ties its display to that environment.
        oEnviron.PanelBar.CommandBarList.Add(oCmdBar2)
    End Sub

    Sub Deactivate() Implements Inventor.ApplicationAddInServer.Deactivate

        ' Release objects.
        If Not m_FeatureRenameBtn Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(m_FeatureRenameBtn)
        m_FeatureRenameBtn = Nothing

        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ModelingEvents)
        m_ModelingEvents = Nothing

        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_userInterfaceEvents)
        m_userInterfaceEvents = Nothing

        ' m_inventorApplication is Shared, so anything reading it after this point gets Nothing.
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_inventorApplication)
        m_inventorApplication = Nothing

        ' This method is called by Inventor when the AddIn is unloaded.
        ' The AddIn will be unloaded either manually by the user or
        ' when the Inventor session is terminated

        GC.WaitForPendingFinalizers()
        GC.Collect()

    End Sub

    ReadOnly Property Automation() As Object Implements Inventor.ApplicationAddInServer.Automation
        ' This property is provided to allow the AddIn to expose an API
        ' of its own to other programs. Typically, this  would be done by
        ' implementing the AddIn's API interface in a class and returning
        ' that class object through this property.

        Get
            ' No API of this add-in is exposed to other programs.
            Return Nothing
        End Get
    End Property

    Sub ExecuteCommand(ByVal commandID As Integer) Implements Inventor.ApplicationAddInServer.ExecuteCommand
        ' Note:this method is now obsolete, you should use the 
        ' ControlDefinition functionality for implementing commands.

    End Sub

#End Region

#Region "COM Registration"
    ' These methods handle the actions that need to take place when this
    ' AddIn is registered and unregistered.  Inventor calls these methods
    ' as part of its registration process for all ApplicationAddInServers.
    ' These functions are provided so that any additional actions needed
    '  to properly load a COM component into the operating system may be
    ' performed at the time the Component is registered for use.

    ' NOTE: These functions cannot be private, because the calling process
    ' does not have access to private clas members.

    <ComRegisterFunctionAttribute()> _
    Public Shared Sub Register(ByVal t As Type)
        Dim interfaceCategories As Microsoft.Win32.RegistryKey = Nothing
        Dim classKey As Microsoft.Win32.RegistryKey = Nothing
        Dim settingsKey As Microsoft.Win32.RegistryKey = Nothing
        Dim descriptionKey As Microsoft.Win32.RegistryKey = Nothing

        Dim keys As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot

        ' Writes the CLSID keys that let Inventor find the add-in. Unregister deletes these same
        ' subkeys, so their names must match in both places.
        Try
            ' Set the various registry keys for this AddIn.
            classKey = keys.CreateSubKey("CLSID\" + AddInGuid(t))
            classKey.SetValue(Nothing, "Feature Rename")

            'Assign the correct category
            interfaceCategories = classKey.CreateSubKey("Implemented Categories\" _
                & "{39AD2B5C-7A29-11D6-8E0A-0010B541CAA8}")
            interfaceCategories.Close()

            'Create settings branch
            settingsKey = classKey.CreateSubKey("Settings")
            ' Inventor reads these values. Unregister removes the whole Settings subtree.
            settingsKey.SetValue("AddInType", "Standard")
            settingsKey.SetValue("LoadOnStartUp", "1")
            settingsKey.SetValue("SupportedSoftwareVersionGreaterThan", "12..")
            settingsKey.SetValue("Version", 8)
            settingsKey.Close()

            'Add description key
            descriptionKey = classKey.CreateSubKey("Description")
            descriptionKey.SetValue(Nothing, "Feature Rename 2.2.0 copyright © 2009 FenriVik")
        Catch ex As Exception
            ' A registration failure raises an assertion instead of propagating.
            Trace.Assert(False)
        Finally

            If Not interfaceCategories Is Nothing Then interfaceCategories.Close()
            If Not descriptionKey Is Nothing Then descriptionKey.Close()
            If Not classKey Is Nothing Then classKey.Close()
            If Not keys Is Nothing Then keys.Close()
        End Try

    End Sub

    <ComUnregisterFunctionAttribute()> _
    Public Shared Sub Unregister(ByVal t As Type)
        Dim keys As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
        Dim classKey As Microsoft.Win32.RegistryKey = Nothing

        Try
            keys = Microsoft.Win32.Registry.ClassesRoot

            ' If the CLSID key is absent, classKey is Nothing and the resulting exception is
            ' swallowed below.
            classKey = keys.OpenSubKey("CLSID\" + AddInGuid(t), True)

            'Set the default value for the class root to blank instead of null
            ' to prevent Inventor Add-in manager from crashing
            classKey.SetValue(Nothing, "")

            ' DeleteSubKeyTree throws on a missing subkey, so if this one is gone, Settings and
            ' Description are left in place.
            classKey.DeleteSubKeyTree("Implemented Categories\" _
                & "{39AD2B5C-7A29-11D6-8E0A-0010B541CAA8}")
            classKey.DeleteSubKeyTree("Settings")
            classKey.DeleteSubKeyTree("Description")
        Catch
            ' Eat the exception, if we are unable to delete the keys, there is nothing else we can do.
        Finally

            If Not classKey Is Nothing Then classKey.Close()
            If Not keys Is Nothing Then keys.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the class GuidAttribute wrapped in braces, e.g.
    ''' "{e0a3472a-e471-4591-b7bf-d4b299781b05}". A type without the attribute throws even though
    ''' Finally runs.
    ''' </summary>
    Public Shared ReadOnly Property AddInGuid(ByVal t As Type) As String
        Get
            Dim guid As String = ""
            Try
                Dim customAttributes() As Object = _
                       t.GetCustomAttributes(GetType(System.Runtime.InteropServices.GuidAttribute),  _
                       False)
                Dim guidAttribute As System.Runtime.InteropServices.GuidAttribute = _
                       CType(customAttributes(0),  _
                       System.Runtime.InteropServices.GuidAttribute)
                guid = "{" + guidAttribute.Value.ToString + "}"
            Finally
                AddInGuid = guid
            End Try
        End Get
    End Property
#End Region

#Region "My Functions"

    ''' <summary>
    ''' Every click creates a new modeless dialog, so several can be open at once.
    ''' </summary>
    Private Sub m_FeatureRenameBtn_OnExecute(ByVal Context As NameValueMap) Handles m_FeatureRenameBtn.OnExecute
        Try
            Dim frmSettings As Form
            frmSettings = New FeatureRenameSettings
            ' Owning the dialog by Inventor's main window keeps it above that window.
            ' MainFrameHWND is converted to the IntPtr that WindowWrapper expects.
            frmSettings.Show(New WindowWrapper(CType(m_inventorApplication.MainFrameHWND, IntPtr)))
        Catch ex As Exception


            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the button back on the part panel bar, the part default toolbar and the add-in toolbar.
    ''' Reset bars from other environments are left alone.
    ''' </summary>
    Private Sub m_userInterfaceEvents_OnResetCommandBars(ByVal CommandBars As ObjectsEnumerator, _
    ByVal Context As NameValueMap) Handles m_userInterfaceEvents.OnResetCommandBars
        ' Set a reference to the UserInterfaceManager.
        Dim userInterfaceManager As Inventor.UserInterfaceManager
        userInterfaceManager = m_inventorApplication.UserInterfaceManager


        ' The ObjectsEnumerator object contains collection of CommandBar objects.
        ' Loop through them and add back button to their corresponding environment.
        Dim oEnviron As Inventor.Environment
        oEnviron = userInterfaceManager.Environments.Item("PMxPartEnvironment")

        Dim cb As CommandBar
        For Each cb In CommandBars
            If cb Is oEnviron.PanelBar.DefaultCommandBar Then
                cb.Controls.AddButton(m_FeatureRenameBtn, 0)
            End If

            If cb Is oEnviron.DefaultToolBar Then
                cb.Controls.AddButton(m_FeatureRenameBtn, 0)
            End If
            If cb.InternalName = "AlleRel:FeatureRename:FeatureRenameToolbar" Then
                cb.Controls.AddButton(m_FeatureRenameBtn, 0)
                cb.Visible = True

            End If
        Next
    End Sub

    Private Sub m_userInterfaceEvents_OnResetEnvironments(ByVal Environments As ObjectsEnumerator, _
    ByVal Context As NameValueMap) Handles m_userInterfaceEvents.OnResetEnvironments
        ' Set a reference to the UserInterfaceManager.
        Dim userInterfaceManager As Inventor.UserInterfaceManager
        userInterfaceManager = m_inventorApplication.UserInterfaceManager

        ' Reset references to UI objects
        Dim oEnviron As Inventor.Environment
        oEnviron = userInterfaceManager.Environments.Item("PMxPartEnvironment")
        Dim oCmdBar As CommandBar
        ' Item throws when the toolbar is gone. In that case it is recreated, and then listed in
        ' the part environment again.
        Try
            ' Get the command bar
            oCmdBar = userInterfaceManager.CommandBars.Item("AlleRel:FeatureRename:FeatureRenameToolbar")

        Catch ex As Exception
            oCmdBar = userInterfaceManager.CommandBars.Add( _
                       "Feature Rename", "AlleRel:FeatureRename:FeatureRenameToolbar", _
                      Inventor.CommandBarTypeEnum.kRegularCommandBarType, _
                       addInCLSIDString)

            'create a new command bar if it doesnt exist
        End Try
        oEnviron.PanelBar.CommandBarList.Add(oCmdBar)
    End Sub

    Private Sub m_userInterfaceEvents_OnResetRibbonInterface(ByVal Context As  _
Inventor.NameValueMap) Handles m_userInterfaceEvents.OnResetRibbonInterface

        ' Reset references to UI objects
        CreateOrUpdateRibbonUserInterface()
    End Sub

    ''' <summary>
    ''' Reads the same GUID as AddInGuid, taken from this class. If the attribute cannot be read, a
    ''' message is shown and "" is returned.
    ''' </summary>
    Private Function addInCLSIDString() As String

        Dim clsidString As String

        clsidString = ""

        Try
            ' Get the add-in's GUID.

            Dim customAttribute As System.Runtime.InteropServices.GuidAttribute
            customAttribute = System.Attribute.GetCustomAttribute( _
               GetType(StandardAddInServer), _
               GetType(System.Runtime.InteropServices.GuidAttribute))
            clsidString = "{" + customAttribute.Value + "}"
        Catch
            MessageBox.Show("Unable to obtain GUID for : Feature Rename")
        End Try

        ' Build the string and and return it

        addInCLSIDString = clsidString

    End Function

    Private Sub m_ModelingEvents_OnFeatureChange(ByVal DocumentObject As  _
    Inventor._Document, ByVal Feature As Inventor.PartFeature, ByVal  _
      BeforeOrAfter As Inventor.EventTimingEnum, ByVal Context As  _
       Inventor.NameValueMap, ByRef HandlingCode As Inventor.HandlingCodeEnum) _
        Handles m_ModelingEvents.OnFeatureChange

        ' Renaming runs only when optAuto is stored as True or is absent, only after the change,
        ' and only in part documents. The setting is read on every event, so changes saved in the
        ' dialog apply without reloading.
        If RegistryReader.GetRegValue("optAuto") Then
            If BeforeOrAfter = EventTimingEnum.kAfter Then
                If DocumentObject.DocumentType = DocumentTypeEnum.kPartDocumentObject Then

                    MainCode.RenameFeatures(StandardAddInServer.m_inventorApplication)
                End If
            End If
        End If
    End Sub

    Private Sub m_ModelingEvents_OnNewFeature(ByVal DocumentObject As  _
    Inventor._Document, ByVal Feature As Inventor.PartFeature, ByVal  _
      BeforeOrAfter As Inventor.EventTimingEnum, ByVal Context As  _
       Inventor.NameValueMap, ByRef HandlingCode As Inventor.HandlingCodeEnum) _
        Handles m_ModelingEvents.OnNewFeature

        ' Same checks as OnFeatureChange, applied to newly created features.
        If RegistryReader.GetRegValue("optAuto") Then
            If BeforeOrAfter = EventTimingEnum.kAfter Then
                If DocumentObject.DocumentType = DocumentTypeEnum.kPartDocumentObject Then

                    MainCode.RenameFeatures(StandardAddInServer.m_inventorApplication)
                End If
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
