<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeatureRenameSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeatureRenameSettings))
        Me.btnPreserveTags = New System.Windows.Forms.Button()
        Me.grpExclusion = New System.Windows.Forms.GroupBox()
        Me.optTilde = New System.Windows.Forms.RadioButton()
        Me.optPeriod = New System.Windows.Forms.RadioButton()
        Me.grpNotation = New System.Windows.Forms.GroupBox()
        Me.optDisable = New System.Windows.Forms.RadioButton()
        Me.optEnable = New System.Windows.Forms.RadioButton()
        Me.grpAction = New System.Windows.Forms.GroupBox()
        Me.optOneTime = New System.Windows.Forms.RadioButton()
        Me.optAuto = New System.Windows.Forms.RadioButton()
        Me.optOff = New System.Windows.Forms.RadioButton()
        Me.grpFeatures = New System.Windows.Forms.GroupBox()
        Me.chkRevolution = New System.Windows.Forms.CheckBox()
        Me.chkChamfer = New System.Windows.Forms.CheckBox()
        Me.chkThread = New System.Windows.Forms.CheckBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.grpExtrusion = New System.Windows.Forms.GroupBox()
        Me.chkSurface = New System.Windows.Forms.CheckBox()
        Me.chkNewBody = New System.Windows.Forms.CheckBox()
        Me.chkIntersect = New System.Windows.Forms.CheckBox()
        Me.chkCut = New System.Windows.Forms.CheckBox()
        Me.chkJoin = New System.Windows.Forms.CheckBox()
        Me.grpHoleFeatures = New System.Windows.Forms.GroupBox()
        Me.chkCSink = New System.Windows.Forms.CheckBox()
        Me.chkSFace = New System.Windows.Forms.CheckBox()
        Me.chkCBore = New System.Windows.Forms.CheckBox()
        Me.chkDrilled = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnUnPreserve = New System.Windows.Forms.Button()
        Me.btnOkay = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.hlpProvider = New System.Windows.Forms.HelpProvider()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grpExclusion.SuspendLayout()
        Me.grpNotation.SuspendLayout()
        Me.grpAction.SuspendLayout()
        Me.grpFeatures.SuspendLayout()
        Me.grpExtrusion.SuspendLayout()
        Me.grpHoleFeatures.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreserveTags
        '
        Me.btnPreserveTags.Location = New System.Drawing.Point(226, 335)
        Me.btnPreserveTags.Name = "btnPreserveTags"
        Me.btnPreserveTags.Size = New System.Drawing.Size(99, 26)
        Me.btnPreserveTags.TabIndex = 17
        Me.btnPreserveTags.Text = "Preserve Tags"
        Me.btnPreserveTags.UseVisualStyleBackColor = True
        '
        'grpExclusion
        '
        Me.grpExclusion.Controls.Add(Me.optTilde)
        Me.grpExclusion.Controls.Add(Me.optPeriod)
        Me.grpExclusion.Location = New System.Drawing.Point(228, 221)
        Me.grpExclusion.Name = "grpExclusion"
        Me.grpExclusion.Size = New System.Drawing.Size(99, 99)
        Me.grpExclusion.TabIndex = 16
        Me.grpExclusion.TabStop = False
        Me.grpExclusion.Text = "Exclusion Char"
        '
        'optTilde
        '
        Me.optTilde.AutoSize = True
        Me.optTilde.Location = New System.Drawing.Point(19, 53)
        Me.optTilde.Name = "optTilde"
        Me.optTilde.Size = New System.Drawing.Size(61, 17)
        Me.optTilde.TabIndex = 1
        Me.optTilde.Text = "Tilde  ~"
        Me.optTilde.UseVisualStyleBackColor = True
        '
        'optPeriod
        '
        Me.optPeriod.AutoSize = True
        Me.optPeriod.Checked = True
        Me.optPeriod.Location = New System.Drawing.Point(19, 29)
        Me.optPeriod.Name = "optPeriod"
        Me.optPeriod.Size = New System.Drawing.Size(64, 17)
        Me.optPeriod.TabIndex = 0
        Me.optPeriod.TabStop = True
        Me.optPeriod.Text = "Period  ."
        Me.optPeriod.UseVisualStyleBackColor = True
        '
        'grpNotation
        '
        Me.grpNotation.Controls.Add(Me.optDisable)
        Me.grpNotation.Controls.Add(Me.optEnable)
        Me.grpNotation.Location = New System.Drawing.Point(119, 221)
        Me.grpNotation.Name = "grpNotation"
        Me.grpNotation.Size = New System.Drawing.Size(101, 99)
        Me.grpNotation.TabIndex = 15
        Me.grpNotation.TabStop = False
        Me.grpNotation.Text = "Notation"
        '
        'optDisable
        '
        Me.optDisable.AutoSize = True
        Me.optDisable.Checked = True
        Me.optDisable.Location = New System.Drawing.Point(21, 47)
        Me.optDisable.Name = "optDisable"
        Me.optDisable.Size = New System.Drawing.Size(60, 17)
        Me.optDisable.TabIndex = 1
        Me.optDisable.TabStop = True
        Me.optDisable.Text = "Disable"
        Me.optDisable.UseVisualStyleBackColor = True
        '
        'optEnable
        '
        Me.optEnable.AutoSize = True
        Me.optEnable.Location = New System.Drawing.Point(21, 24)
        Me.optEnable.Name = "optEnable"
        Me.optEnable.Size = New System.Drawing.Size(58, 17)
        Me.optEnable.TabIndex = 0
        Me.optEnable.Text = "Enable"
        Me.optEnable.UseVisualStyleBackColor = True
        '
        'grpAction
        '
        Me.grpAction.Controls.Add(Me.optOneTime)
        Me.grpAction.Controls.Add(Me.optAuto)
        Me.grpAction.Controls.Add(Me.optOff)
        Me.grpAction.Location = New System.Drawing.Point(11, 221)
        Me.grpAction.Name = "grpAction"
        Me.grpAction.Size = New System.Drawing.Size(101, 99)
        Me.grpAction.TabIndex = 14
        Me.grpAction.TabStop = False
        Me.grpAction.Text = "Actions"
        '
        'optOneTime
        '
        Me.optOneTime.AutoSize = True
        Me.optOneTime.Location = New System.Drawing.Point(18, 71)
        Me.optOneTime.Name = "optOneTime"
        Me.optOneTime.Size = New System.Drawing.Size(71, 17)
        Me.optOneTime.TabIndex = 2
        Me.optOneTime.Text = "One Time"
        Me.optOneTime.UseVisualStyleBackColor = True
        '
        'optAuto
        '
        Me.optAuto.AutoSize = True
        Me.optAuto.Checked = True
        Me.optAuto.Location = New System.Drawing.Point(18, 47)
        Me.optAuto.Name = "optAuto"
        Me.optAuto.Size = New System.Drawing.Size(47, 17)
        Me.optAuto.TabIndex = 1
        Me.optAuto.TabStop = True
        Me.optAuto.Text = "Auto"
        Me.optAuto.UseVisualStyleBackColor = True
        '
        'optOff
        '
        Me.optOff.AutoSize = True
        Me.optOff.Location = New System.Drawing.Point(18, 23)
        Me.optOff.Name = "optOff"
        Me.optOff.Size = New System.Drawing.Size(39, 17)
        Me.optOff.TabIndex = 0
        Me.optOff.Text = "Off"
        Me.optOff.UseVisualStyleBackColor = True
        '
        'grpFeatures
        '
        Me.grpFeatures.Controls.Add(Me.chkRevolution)
        Me.grpFeatures.Controls.Add(Me.chkChamfer)
        Me.grpFeatures.Controls.Add(Me.chkThread)
        Me.grpFeatures.Location = New System.Drawing.Point(226, 12)
        Me.grpFeatures.Name = "grpFeatures"
        Me.grpFeatures.Size = New System.Drawing.Size(101, 202)
        Me.grpFeatures.TabIndex = 13
        Me.grpFeatures.TabStop = False
        Me.grpFeatures.Text = "Features"
        '
        'chkRevolution
        '
        Me.chkRevolution.AutoSize = True
        Me.chkRevolution.Checked = True
        Me.chkRevolution.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRevolution.Image = My.Resources.Resources.Revolve1
        Me.chkRevolution.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkRevolution.Location = New System.Drawing.Point(19, 99)
        Me.chkRevolution.Name = "chkRevolution"
        Me.chkRevolution.Size = New System.Drawing.Size(61, 32)
        Me.chkRevolution.TabIndex = 2
        Me.chkRevolution.Text = " "
        Me.chkRevolution.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkRevolution.UseVisualStyleBackColor = True
        '
        'chkChamfer
        '
        Me.chkChamfer.AutoSize = True
        Me.chkChamfer.Checked = True
        Me.chkChamfer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChamfer.Image = CType(resources.GetObject("chkChamfer.Image"), System.Drawing.Image)
        Me.chkChamfer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkChamfer.Location = New System.Drawing.Point(19, 61)
        Me.chkChamfer.Name = "chkChamfer"
        Me.chkChamfer.Size = New System.Drawing.Size(61, 32)
        Me.chkChamfer.TabIndex = 1
        Me.chkChamfer.Text = " "
        Me.chkChamfer.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkChamfer.UseVisualStyleBackColor = True
        '
        'chkThread
        '
        Me.chkThread.AutoSize = True
        Me.chkThread.Checked = True
        Me.chkThread.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkThread.Image = CType(resources.GetObject("chkThread.Image"), System.Drawing.Image)
        Me.chkThread.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkThread.Location = New System.Drawing.Point(19, 23)
        Me.chkThread.Name = "chkThread"
        Me.chkThread.Size = New System.Drawing.Size(61, 32)
        Me.chkThread.TabIndex = 0
        Me.chkThread.Text = " "
        Me.chkThread.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkThread.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(118, 385)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(101, 26)
        Me.btnApply.TabIndex = 11
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'grpExtrusion
        '
        Me.grpExtrusion.Controls.Add(Me.chkSurface)
        Me.grpExtrusion.Controls.Add(Me.chkNewBody)
        Me.grpExtrusion.Controls.Add(Me.chkIntersect)
        Me.grpExtrusion.Controls.Add(Me.chkCut)
        Me.grpExtrusion.Controls.Add(Me.chkJoin)
        Me.grpExtrusion.Location = New System.Drawing.Point(119, 12)
        Me.grpExtrusion.Name = "grpExtrusion"
        Me.grpExtrusion.Size = New System.Drawing.Size(101, 202)
        Me.grpExtrusion.TabIndex = 10
        Me.grpExtrusion.TabStop = False
        Me.grpExtrusion.Text = "Extrusion"
        '
        'chkSurface
        '
        Me.chkSurface.AutoSize = True
        Me.chkSurface.Checked = True
        Me.chkSurface.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSurface.Image = My.Resources.Resources.Surface
        Me.chkSurface.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkSurface.Location = New System.Drawing.Point(34, 163)
        Me.chkSurface.Name = "chkSurface"
        Me.chkSurface.Size = New System.Drawing.Size(61, 32)
        Me.chkSurface.TabIndex = 4
        Me.chkSurface.Text = " "
        Me.chkSurface.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSurface.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkSurface.UseVisualStyleBackColor = True
        '
        'chkNewBody
        '
        Me.chkNewBody.AutoSize = True
        Me.chkNewBody.Checked = True
        Me.chkNewBody.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNewBody.Image = My.Resources.Resources.New_Body
        Me.chkNewBody.Location = New System.Drawing.Point(34, 128)
        Me.chkNewBody.Name = "chkNewBody"
        Me.chkNewBody.Size = New System.Drawing.Size(61, 32)
        Me.chkNewBody.TabIndex = 3
        Me.chkNewBody.Text = " "
        Me.chkNewBody.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkNewBody.UseVisualStyleBackColor = True
        '
        'chkIntersect
        '
        Me.chkIntersect.AutoSize = True
        Me.chkIntersect.Checked = True
        Me.chkIntersect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIntersect.Image = My.Resources.Resources.Intersect
        Me.chkIntersect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkIntersect.Location = New System.Drawing.Point(34, 93)
        Me.chkIntersect.Name = "chkIntersect"
        Me.chkIntersect.Size = New System.Drawing.Size(61, 32)
        Me.chkIntersect.TabIndex = 2
        Me.chkIntersect.Text = " "
        Me.chkIntersect.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkIntersect.UseVisualStyleBackColor = True
        '
        'chkCut
        '
        Me.chkCut.AutoSize = True
        Me.chkCut.Checked = True
        Me.chkCut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCut.Image = My.Resources.Resources.Cut
        Me.chkCut.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCut.Location = New System.Drawing.Point(34, 58)
        Me.chkCut.Name = "chkCut"
        Me.chkCut.Size = New System.Drawing.Size(61, 32)
        Me.chkCut.TabIndex = 1
        Me.chkCut.Text = " "
        Me.chkCut.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkCut.UseVisualStyleBackColor = True
        '
        'chkJoin
        '
        Me.chkJoin.AutoSize = True
        Me.chkJoin.Checked = True
        Me.chkJoin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJoin.Image = My.Resources.Resources.Join
        Me.chkJoin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkJoin.Location = New System.Drawing.Point(34, 23)
        Me.chkJoin.Name = "chkJoin"
        Me.chkJoin.Size = New System.Drawing.Size(61, 32)
        Me.chkJoin.TabIndex = 0
        Me.chkJoin.Text = " "
        Me.chkJoin.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkJoin.UseVisualStyleBackColor = True
        '
        'grpHoleFeatures
        '
        Me.grpHoleFeatures.Controls.Add(Me.chkCSink)
        Me.grpHoleFeatures.Controls.Add(Me.chkSFace)
        Me.grpHoleFeatures.Controls.Add(Me.chkCBore)
        Me.grpHoleFeatures.Controls.Add(Me.chkDrilled)
        Me.grpHoleFeatures.Location = New System.Drawing.Point(12, 12)
        Me.grpHoleFeatures.Name = "grpHoleFeatures"
        Me.grpHoleFeatures.Size = New System.Drawing.Size(101, 202)
        Me.grpHoleFeatures.TabIndex = 9
        Me.grpHoleFeatures.TabStop = False
        Me.grpHoleFeatures.Text = "Hole Features"
        '
        'chkCSink
        '
        Me.chkCSink.AutoSize = True
        Me.chkCSink.Checked = True
        Me.chkCSink.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSink.Image = My.Resources.Resources.CSink_Hole
        Me.chkCSink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCSink.Location = New System.Drawing.Point(23, 152)
        Me.chkCSink.Name = "chkCSink"
        Me.chkCSink.Size = New System.Drawing.Size(61, 32)
        Me.chkCSink.TabIndex = 5
        Me.chkCSink.Text = " "
        Me.chkCSink.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkCSink.UseVisualStyleBackColor = True
        '
        'chkSFace
        '
        Me.chkSFace.AutoSize = True
        Me.chkSFace.Checked = True
        Me.chkSFace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSFace.Image = My.Resources.Resources.SFace
        Me.chkSFace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkSFace.Location = New System.Drawing.Point(23, 109)
        Me.chkSFace.Name = "chkSFace"
        Me.chkSFace.Size = New System.Drawing.Size(61, 32)
        Me.chkSFace.TabIndex = 4
        Me.chkSFace.Text = " "
        Me.chkSFace.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkSFace.UseVisualStyleBackColor = True
        '
        'chkCBore
        '
        Me.chkCBore.AutoSize = True
        Me.chkCBore.Checked = True
        Me.chkCBore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCBore.Image = My.Resources.Resources.CBore_Hole
        Me.chkCBore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCBore.Location = New System.Drawing.Point(23, 66)
        Me.chkCBore.Name = "chkCBore"
        Me.chkCBore.Size = New System.Drawing.Size(61, 32)
        Me.chkCBore.TabIndex = 2
        Me.chkCBore.Text = " "
        Me.chkCBore.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkCBore.UseVisualStyleBackColor = True
        '
        'chkDrilled
        '
        Me.chkDrilled.AutoSize = True
        Me.chkDrilled.Checked = True
        Me.chkDrilled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDrilled.Image = My.Resources.Resources.Drilled_Hole
        Me.chkDrilled.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkDrilled.Location = New System.Drawing.Point(23, 23)
        Me.chkDrilled.Name = "chkDrilled"
        Me.chkDrilled.Size = New System.Drawing.Size(61, 32)
        Me.chkDrilled.TabIndex = 0
        Me.chkDrilled.Text = " "
        Me.chkDrilled.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkDrilled.UseVisualStyleBackColor = True
        '
        'btnUnPreserve
        '
        Me.btnUnPreserve.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnPreserve.Location = New System.Drawing.Point(121, 335)
        Me.btnUnPreserve.Name = "btnUnPreserve"
        Me.btnUnPreserve.Size = New System.Drawing.Size(99, 26)
        Me.btnUnPreserve.TabIndex = 18
        Me.btnUnPreserve.Text = "Overwrite Tags"
        Me.btnUnPreserve.UseVisualStyleBackColor = True
        '
        'btnOkay
        '
        Me.btnOkay.Location = New System.Drawing.Point(226, 385)
        Me.btnOkay.Name = "btnOkay"
        Me.btnOkay.Size = New System.Drawing.Size(99, 26)
        Me.btnOkay.TabIndex = 19
        Me.btnOkay.Text = "Okay"
        Me.btnOkay.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(11, 385)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(101, 26)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'hlpProvider
        '
        Me.hlpProvider.HelpNamespace = "Feature Rename for Inventor 2010v2.1.1.chm"
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.HelpButton
        Me.btnHelp.Location = New System.Drawing.Point(12, 335)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(35, 35)
        Me.btnHelp.TabIndex = 20
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'FeatureRenameSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 423)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOkay)
        Me.Controls.Add(Me.btnUnPreserve)
        Me.Controls.Add(Me.btnPreserveTags)
        Me.Controls.Add(Me.grpExclusion)
        Me.Controls.Add(Me.grpNotation)
        Me.Controls.Add(Me.grpAction)
        Me.Controls.Add(Me.grpFeatures)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.grpExtrusion)
        Me.Controls.Add(Me.grpHoleFeatures)
        Me.hlpProvider.SetHelpKeyword(Me, "Purpose")
        Me.hlpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.hlpProvider.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeatureRenameSettings"
        Me.hlpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Feature Rename Settings"
        Me.grpExclusion.ResumeLayout(False)
        Me.grpExclusion.PerformLayout()
        Me.grpNotation.ResumeLayout(False)
        Me.grpNotation.PerformLayout()
        Me.grpAction.ResumeLayout(False)
        Me.grpAction.PerformLayout()
        Me.grpFeatures.ResumeLayout(False)
        Me.grpFeatures.PerformLayout()
        Me.grpExtrusion.ResumeLayout(False)
        Me.grpExtrusion.PerformLayout()
        Me.grpHoleFeatures.ResumeLayout(False)
        Me.grpHoleFeatures.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPreserveTags As System.Windows.Forms.Button
    Friend WithEvents grpExclusion As System.Windows.Forms.GroupBox
    Friend WithEvents optTilde As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriod As System.Windows.Forms.RadioButton
    Friend WithEvents grpNotation As System.Windows.Forms.GroupBox
    Friend WithEvents optDisable As System.Windows.Forms.RadioButton
    Friend WithEvents optEnable As System.Windows.Forms.RadioButton
    Friend WithEvents grpAction As System.Windows.Forms.GroupBox
    Friend WithEvents optOneTime As System.Windows.Forms.RadioButton
    Friend WithEvents optAuto As System.Windows.Forms.RadioButton
    Friend WithEvents optOff As System.Windows.Forms.RadioButton
    Friend WithEvents grpFeatures As System.Windows.Forms.GroupBox
    Friend WithEvents chkChamfer As System.Windows.Forms.CheckBox
    Friend WithEvents chkThread As System.Windows.Forms.CheckBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents grpExtrusion As System.Windows.Forms.GroupBox
    Friend WithEvents chkSurface As System.Windows.Forms.CheckBox
    Friend WithEvents chkNewBody As System.Windows.Forms.CheckBox
    Friend WithEvents chkIntersect As System.Windows.Forms.CheckBox
    Friend WithEvents chkCut As System.Windows.Forms.CheckBox
    Friend WithEvents chkJoin As System.Windows.Forms.CheckBox
    Friend WithEvents grpHoleFeatures As System.Windows.Forms.GroupBox
    Friend WithEvents chkCSink As System.Windows.Forms.CheckBox
    Friend WithEvents chkSFace As System.Windows.Forms.CheckBox
    Friend WithEvents chkCBore As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrilled As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnUnPreserve As System.Windows.Forms.Button
    Friend WithEvents btnOkay As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents hlpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkRevolution As System.Windows.Forms.CheckBox
End Class
