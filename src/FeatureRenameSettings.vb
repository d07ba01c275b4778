''' <summary>
''' Lets the user choose which kinds of features get renamed and when the rename runs, saving those
''' choices through RegistryReader and starting the MainCode actions. On load it attaches tooltips
''' to the controls and then fills them from the saved registry values. Apply and Okay save every
''' value first, then read the one-time option back from the registry, and run RenameFeatures only
''' if it is set. The two preserve buttons save just the period and tilde option states, then call
''' Preserve_Tag with True to add the exclusion character or False to remove it. Every action passes
''' the add-in server's shared application object.
''' </summary>
Public Class FeatureRenameSettings


    '----------------------------------------------------------------------------------------------------------------
    'Function:      FeatureRenameSettings_Load
    'Description:   Sets up Tool Tips
    'Called by:     Event:  Load
    'Calls:         Function: RegistryReader.SetForm
    '----------------------------------------------------------------------------------------------------------------

    Private Sub FeatureRenameSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'insert tool tips
        Dim toolTip1 As New ToolTip()

        'Change the ToolTip Settings
        toolTip1.AutoPopDelay = 5000
        ' Delays are in milliseconds, so a tip appears after one second of hovering, stays for
        ' five seconds, and takes half a second to reappear when moving between controls.
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        ' With ShowAlways False, tips appear only while this form is the active window.
        toolTip1.ShowAlways = False

        'Set up the Tool Tip string
        toolTip1.SetToolTip(chkDrilled, "Drilled")
        toolTip1.SetToolTip(chkCBore, "C'Bore")
        toolTip1.SetToolTip(chkSFace, "S'Face")
        toolTip1.SetToolTip(chkCSink, "C'Sink")

        toolTip1.SetToolTip(chkJoin, "Join")
        toolTip1.SetToolTip(chkCut, "Cut")
        toolTip1.SetToolTip(chkIntersect, "Intersect")
        toolTip1.SetToolTip(chkNewBody, "New Body")
        toolTip1.SetToolTip(chkSurface, "Surface")

        toolTip1.SetToolTip(chkThread, "Thread")
        toolTip1.SetToolTip(chkChamfer, "Chamfer")
        toolTip1.SetToolTip(chkRevolution, "Revolve")

        toolTip1.SetToolTip(optOff, "Do Not Run")
        toolTip1.SetToolTip(optAuto, "Run Automatically")
        toolTip1.SetToolTip(optOneTime, "Select 'Apply' or 'Okay' to Run Once")

        toolTip1.SetToolTip(btnPreserveTags, "Add an 'Exclusion' character to all tags")
        toolTip1.SetToolTip(btnUnPreserve, "Remove 'Exclusion' character from all tags")

        toolTip1.SetToolTip(btnOkay, "Select to Run Once, Save Settings and Close")
        toolTip1.SetToolTip(btnApply, "Select to Run Once and Save Settings")

        toolTip1.SetToolTip(optDisable, "Do Not Display ""Hole"" in Feature Tag")
        toolTip1.SetToolTip(optEnable, "Diaplay ""Hole"" in Feature Tag")

        toolTip1.SetToolTip(optPeriod, """."" in first character position will preserve tag name")
        toolTip1.SetToolTip(optTilde, """~"" in first character position will preserve tag name")

        'Return Registry values
        Try
            ' Any exception while loading saved values is swallowed, so the form still opens,
            ' keeping its designer defaults for whatever could not be read.
            RegistryReader.SetForm(Me)
        Catch ex As Exception
            'Do nothing
        End Try


    End Sub


    '----------------------------------------------------------------------------------------------------------------
    'Function:      btnApply_Click
    'Description:   Activates 'Save and Rename Features'
    'Called by:     Event:  Click
    'Calls:         Function: RegistryReader.SaveValues
    '               Function: RegistryReader.GetRegValue
    '               Sub<Feature_Rename.RenameFeatures>
    '----------------------------------------------------------------------------------------------------------------

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        '*Save Values
        RegistryReader.SaveValues(Me)

        '*Run Rename Features
        If True = RegistryReader.GetRegValue(optOneTime.Name) Then
            ' The check reads the value SaveValues has just written, not the radio button itself,
            ' so the rename runs only if the stored one-time setting compares equal to True.
            MainCode.RenameFeatures(Global.Feature_Rename.Feature_Rename.StandardAddInServer.m_inventorApplication)
        End If

    End Sub

    ''' <summary>
    ''' Cancel never calls SaveValues, so control changes made since loading are not written to the
    ''' registry.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Close the Form
        Me.Close()
    End Sub

    Private Sub btnPreserveTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreserveTags.Click
        'Save regsitry Setting
        RegistryReader.SaveKeyValue(Me, optPeriod.Name)
        ' Both character options are stored before Preserve_Tag runs, so the registry holds the
        ' form's current exclusion-character choice at that point.
        RegistryReader.SaveKeyValue(Me, optTilde.Name)
        'Run Preserve_Tag
        MainCode.Preserve_Tag(Global.Feature_Rename.Feature_Rename.StandardAddInServer.m_inventorApplication, True)
    End Sub

    ''' <summary>
    ''' The values are saved and the form is closed before the rename starts, so the rename runs
    ''' with the window already gone.
    ''' </summary>
    Private Sub btnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkay.Click
        'Save Values
        RegistryReader.SaveValues(Me)

        'close the form
        Me.Close()

        'Run Rename Features
        If True = RegistryReader.GetRegValue(optOneTime.Name) Then
            ' Same gate as in Apply: no rename happens unless the saved one-time option is True.
            MainCode.RenameFeatures(Global.Feature_Rename.Feature_Rename.StandardAddInServer.m_inventorApplication)
        End If
    End Sub

    Private Sub btnUnPreserve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnPreserve.Click
        'Save registry setting
        RegistryReader.SaveKeyValue(Me, optPeriod.Name)
        ' Same saving steps as the preserve button; only the False argument differs, which asks
        ' Preserve_Tag to remove the character.
        RegistryReader.SaveKeyValue(Me, optTilde.Name)
        'Run Preserve_Tag
        MainCode.Preserve_Tag(Global.Feature_Rename.Feature_Rename.StandardAddInServer.m_inventorApplication, False)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim HelpFilePath As String

        ' The help file is looked for only at this fixed absolute path.
        HelpFilePath = "C:\Program Files\Inventor AddIns\Feature Rename\Feature Rename for Inventor 2010v2.1.1.chm"
        ' Checking first means a missing help file shows an error box rather than leaving ShowHelp
        ' to fail.
        If System.IO.File.Exists(HelpFilePath) Then
            ' Show the help file using the 'Help class.
            System.Windows.Forms.Help.ShowHelp(Me, HelpFilePath, HelpNavigator.AssociateIndex)
        Else
            MessageBox.Show("Unable to load Feature Rename for Inventor 2010v2.1.1.chm", _
            "Error", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End If
    End Sub
End Class
