' Stand-in for Inventor, which is not on this machine: a short host program that plays its part. It
' opens one part in a main window titled "Inventor", loads the add-in as Inventor does (Activate,
' first time), then runs the commands it reads from standard input, one a line (see Usage), on the
' window's thread. Deactivate isn't called: it releases COM objects, and there is no COM here.

Module Host

    Private Const Usage As String = "usage: hole drilled|cbore|sface|csink <diameter> | " & _
        "extrude join|cut|intersect|newbody|surface <distance>|throughall | revolve <angle>|full | " & _
        "chamfer <distance> | thread <designation> | edit <number> <size> | rename <number> <new name> | " & _
        "list | click | reset ribbon|commandbars|environments | ui | quit"

    Private ReadOnly HoleTypes As New Dictionary(Of String, HoleTypeEnum) From {
        {"drilled", HoleTypeEnum.kDrilledHole}, {"cbore", HoleTypeEnum.kCounterBoreHole},
        {"sface", HoleTypeEnum.kSpotFaceHole}, {"csink", HoleTypeEnum.kCounterSinkHole}}

    Private ReadOnly Operations As New Dictionary(Of String, PartFeatureOperationEnum) From {
        {"join", PartFeatureOperationEnum.kJoinOperation}, {"cut", PartFeatureOperationEnum.kCutOperation},
        {"intersect", PartFeatureOperationEnum.kIntersectOperation},
        {"newbody", PartFeatureOperationEnum.kNewBodyOperation}, {"surface", PartFeatureOperationEnum.kSurfaceOperation}}

    Private m_window As Form
    Private m_inventor As Inventor.Application
    Private m_part As PartDocument

    <STAThread()>
    Sub Main(ByVal args() As String)
        m_window = New Form With {.Text = "Inventor"}
        m_inventor = New Inventor.Application With {.MainFrameHWND = m_window.Handle.ToInt32()}
        m_inventor.UserInterfaceManager.InterfaceStyle = _
            If(args.Contains("--classic"), InterfaceStyleEnum.kClassicInterface, InterfaceStyleEnum.kRibbonInterface)
        ' This host only ever has this one part, and it stays active for the whole run; unlike
        ' Inventor, no command opens, closes or switches documents.
        m_part = New PartDocument
        m_inventor.ActiveDocument = m_part

        Dim addIn As New Feature_Rename.Feature_Rename.StandardAddInServer
        ' FirstTime is True on every run of this host, whereas Inventor passes True only the first
        ' time the add-in is loaded after it is installed.
        addIn.Activate(New ApplicationAddInSite(m_inventor), True)

        Dim reader As New Threading.Thread(AddressOf ReadCommands) With {.IsBackground = True}
        AddHandler m_window.Shown, Sub() reader.Start()
        System.Windows.Forms.Application.Run(m_window)
    End Sub

    Private Sub ReadCommands()
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing AndAlso line.Trim() <> "quit"
            Dim command As String = line.Trim()
            m_window.Invoke(Sub()
                                Try
                                    RunCommand(command)
                                Catch ex As Exception
                                    Console.WriteLine("error: " & ex.Message)
                                End Try
                            End Sub)
            line = Console.ReadLine()
        End While
        m_window.Invoke(Sub() m_window.Close())
    End Sub

    Private Sub RunCommand(ByVal line As String)
        Dim word As String = Nothing
        Dim rest As String = SplitWord(line, word)
        Dim kind As String = Nothing
        Dim size As String = SplitWord(rest, kind)
        Dim features As PartFeatures = m_part.ComponentDefinition.Features
        Dim number As Integer
        Dim numbered As Boolean = Integer.TryParse(kind, number) AndAlso number >= 1 AndAlso number <= features.Count

        If word = "hole" AndAlso HoleTypes.ContainsKey(kind) AndAlso size <> "" Then
            AddFeature(New HoleFeature(HoleTypes(kind), size))
        ElseIf word = "extrude" AndAlso Operations.ContainsKey(kind) AndAlso size <> "" Then
            AddFeature(New ExtrudeFeature(Operations(kind), If(size = "throughall", Nothing, New DistanceExtent(size))))
        ElseIf word = "revolve" AndAlso rest <> "" Then
            AddFeature(New RevolveFeature(If(rest = "full", Nothing, New AngleExtent(rest))))
        ElseIf word = "chamfer" AndAlso rest <> "" Then
            AddFeature(New ChamferFeature(rest))
        ElseIf word = "thread" AndAlso rest <> "" Then
            AddFeature(New ThreadFeature(rest))
        ElseIf word = "edit" AndAlso numbered AndAlso size <> "" Then
            Resize(features.Item(number), size)
        ElseIf word = "rename" AndAlso numbered AndAlso size <> "" Then
            features.Item(number).Name = size
        ElseIf word = "list" AndAlso rest = "" Then
        ElseIf word = "click" AndAlso rest = "" Then
            m_inventor.CommandManager.ControlDefinitions("AlleRel:Feature_Rename:FeatureRenameCmdBtn").Execute()
            Return
        ElseIf word = "reset" AndAlso rest = "ribbon" Then
            m_inventor.UserInterfaceManager.ResetRibbonInterface()
            Return
        ElseIf word = "reset" AndAlso rest = "commandbars" Then
            m_inventor.UserInterfaceManager.ResetCommandBars()
            Return
        ElseIf word = "reset" AndAlso rest = "environments" Then
            m_inventor.UserInterfaceManager.ResetEnvironments()
            Return
        ElseIf word = "ui" AndAlso rest = "" Then
            PrintInterface()
            Return
        Else
            Console.WriteLine(Usage)
            Return
        End If

        For i As Integer = 1 To features.Count
            Console.WriteLine(i & " " & features.Item(i).Name)
        Next
    End Sub

    ''' <summary>
    ''' Returns what follows the first word of text, and sets word to that word.
    ''' </summary>
    Private Function SplitWord(ByVal text As String, ByRef word As String) As String
        Dim parts() As String = text.Split(New Char() {" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
        word = If(parts.Length > 0, parts(0), "")
        Return If(parts.Length > 1, parts(1).Trim(), "")
    End Function

    Private Sub AddFeature(ByVal feature As PartFeature)
        m_inventor.ModelingEvents.FireOnNewFeature(m_part, Nothing, EventTimingEnum.kBefore)
        m_part.ComponentDefinition.Features.Add(feature)
        m_inventor.ModelingEvents.FireOnNewFeature(m_part, feature, EventTimingEnum.kAfter)
    End Sub

    Private Sub Resize(ByVal feature As PartFeature, ByVal size As String)
        m_inventor.ModelingEvents.FireOnFeatureChange(m_part, feature, EventTimingEnum.kBefore)
        If TypeOf feature Is HoleFeature Then
            DirectCast(feature, HoleFeature).HoleDiameter.Expression = size
        ElseIf TypeOf feature Is ExtrudeFeature Then
            DirectCast(feature, ExtrudeFeature).Extent = If(size = "throughall", Nothing, New DistanceExtent(size))
        ElseIf TypeOf feature Is RevolveFeature Then
            DirectCast(feature, RevolveFeature).Extent = If(size = "full", Nothing, New AngleExtent(size))
        ElseIf TypeOf feature Is ChamferFeature Then
            DirectCast(feature, ChamferFeature).Definition.Distance.Expression = size
        ElseIf TypeOf feature Is ThreadFeature Then
            DirectCast(feature, ThreadFeature).ThreadInfo.ThreadDesignation = size
        End If
        m_inventor.ModelingEvents.FireOnFeatureChange(m_part, feature, EventTimingEnum.kAfter)
    End Sub

    ''' <summary>
    ''' Prints the controls of every ribbon panel and command bar, and which bars the part
    ''' environment uses. "|" marks a control that begins a group.
    ''' </summary>
    Private Sub PrintInterface()
        Dim userInterface As UserInterfaceManager = m_inventor.UserInterfaceManager
        For Each ribbon In userInterface.Ribbons
            For Each ribbonTab In ribbon.Value.RibbonTabs
                For Each panel In ribbonTab.Value.RibbonPanels
                    Console.WriteLine("ribbon " & ribbon.Key & " > " & ribbonTab.Key & " > " & panel.Key & ": " & _
                        String.Join(", ", panel.Value.CommandControls.Select(Function(c) c.DisplayName)))
                Next
            Next
        Next

        Dim part As Inventor.Environment = userInterface.Environments("PMxPartEnvironment")
        For Each bar As CommandBar In userInterface.CommandBars.Values
            Dim controls As New List(Of String)
            For i As Integer = 1 To bar.Controls.Count
                controls.Add(If(bar.Controls.Item(i).GroupBegins, "| ", "") & bar.Controls.Item(i).ControlDefinition.DisplayName)
            Next
            Console.WriteLine("command bar " & bar.InternalName & _
                If(bar Is part.PanelBar.DefaultCommandBar, " (part panel bar)", "") & _
                If(bar Is part.DefaultToolBar, " (part default toolbar)", "") & _
                If(part.PanelBar.CommandBarList.Contains(bar), " (listed in PMxPartEnvironment)", "") & _
                If(bar.Visible, " (visible)", "") & ": " & String.Join(", ", controls))
        Next
    End Sub

End Module
