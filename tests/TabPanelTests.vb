''' <summary>What the tab does, through TabPanel as the host opens it: New, then Init, in a shown window.</summary>
Public Class TabPanelTests
    Implements IDisposable

    ''' <summary>
    ''' kernel, obj and panel are not ReadOnly, because some tests rebuild them before calling Open.
    ''' The test for fr-FR expects lang "fr" and slang "FR".
    ''' </summary>
    Private kernel As New CLMKernel("fr-FR", False)
    Private ReadOnly page As New CLMHostObject(kernel, "page", Nothing)
    Private obj As New CLMHostObject(kernel, "panel1", page)
    Private panel As New OBJPanel(obj)
    Private tab As TabPanel
    Private ReadOnly window As New Form
    Private ReadOnly output As New IO.StringWriter
    ''' <summary>
    ''' The real console writer is saved before the constructor redirects output, and Dispose
    ''' restores it. Dispose runs after each test.
    ''' </summary>
    Private ReadOnly standardOutput As IO.TextWriter = Console.Out

    Public Sub New()
        Console.SetOut(output)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
        Console.SetOut(standardOutput)
    End Sub

    ''' <summary>
    ''' Open repeats the host's order: New, Init, then the tab is placed in a shown window. Tests
    ''' set the panel's fields before calling it, because they expect the controls to be filled at
    ''' that moment.
    ''' </summary>
    Private Sub Open()
        tab = New TabPanel(panel, obj)
        tab.Init()
        window.Controls.Add(tab)
        window.Show()
    End Sub

    ''' <summary>Answers the next modal form of the given type once it has been shown for three
    ''' ticks: Mono's file dialog makes its thumbnails meanwhile, and closing it before they
    ''' are done can deadlock.</summary>
    Private Shared Sub WhenShown(ByVal formType As String, ByVal answer As Action(Of Form))
        ' A WinForms Timer ticks on the UI thread, so it still runs while a modal dialog's message
        ' loop is blocking the test. A tick counts only when the form is visible, and the answer
        ' comes on the third such tick, at least 300 ms after the form was first seen.
        Dim timer As New Timer With {.Interval = 150}
        Dim ticksShown As Integer = 0
        AddHandler timer.Tick, Sub()
                                   Dim form As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = formType AndAlso f.Visible)
                                   If form Is Nothing Then Exit Sub
                                   ticksShown += 1
                                   If ticksShown < 3 Then Exit Sub
                                   ' The timer stops before the answer runs, so it cannot fire
                                   ' again during Close or a click. Each call therefore answers
                                   ' exactly one form.
                                   timer.Stop()
                                   answer(form)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the image button and picks the file in the dialog, or cancels when it is Nothing.</summary>
    Private Sub ChooseImage(ByVal path As String)
        WhenShown("DialogForm", Sub(dialog)
                                    ' The file name box is taken to be the plain ComboBox whose
                                    ' items do not include the filter's "Images" entry. The path
                                    ' is typed into it before Open is clicked.
                                    If path IsNot Nothing Then dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Items.Contains("Images")).Text = path
                                    dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = If(path Is Nothing, "Cancel", "Open")).PerformClick()
                                End Sub)
        ' WhenShown has to be armed before the click, because PerformClick does not return until
        ' the modal dialog is closed.
        tab.butFNSelUp.PerformClick()
    End Sub

    <Fact>
    Public Sub Opening_FillsEveryControlFromThePanel()
        panel.m_BackgroundColor1 = "#102030"
        panel.m_GradientStyle = 2
        panel.m_dockingEnabled = True
        panel.m_dockingPosition = 3
        panel.m_extensibleChecked = True
        panel.m_BodyBGFilename = "sky.png"
        Open()

        Assert.Equal({"fr", "FR"}, {tab.lang, tab.slang})
        Assert.Equal("#102030", tab.UcLibBackgroundColor1.Couleur)
        Assert.Equal(2, tab.cbBodyGradientStyle.SelectedIndex)
        ' Gradient style 2 is not 0, so the test expects the second colour to be shown.
        Assert.True(tab.UcLibBackgroundColor2.Visible)
        Assert.True(tab.cbxDocking.Checked)
        Assert.Equal(3S, tab.dockingPosition.Position)
        Assert.True(tab.FixModeMessageLabel.Visible)
        ' The panel's parent is the page, so the test expects the extension box to be enabled.
        Assert.True(tab.cbxExtensible.Checked And tab.cbxExtensible.Enabled)
        Assert.False(tab.extensibleNoticeLabel.Visible)
        Assert.Equal("sky.png", tab.txtFilename.Text)
        Assert.False(tab.PanelName.Visible)
        ' Filling the controls from the panel must not record any undo step.
        Assert.Empty(kernel.UndoSteps)
    End Sub

    <Fact>
    Public Sub Opening_InTheJQueryMobileVersion_ShowsTheNameAndHidesExtensionAndImage()
        ' obj and panel are rebuilt on the new kernel, because the field initialisers built them
        ' from the old one.
        kernel = New CLMKernel("en-US", True)
        obj = New CLMHostObject(kernel, "panel1", page)
        panel = New OBJPanel(obj)
        panel.m_extensibleChecked = True
        Open()

        Assert.True(tab.PanelName.Visible)
        ' In the jQuery Mobile version, the test expects the box to be hidden and unchecked even
        ' though the panel had m_extensibleChecked set.
        Assert.False(tab.cbxExtensible.Visible Or tab.cbxExtensible.Checked)
        Assert.False(tab.butFNSelUp.Visible Or tab.txtFilename.Visible)
    End Sub

    <Fact>
    Public Sub ChangingTheColours_RecordsUndoAndSetsThePanel()
        Open()
        tab.UcLibBackgroundColor1.Couleur = "#FF0000"
        tab.UcLibBackgroundColor2.Couleur = "GlobalColor3"

        Assert.Equal("#FF0000", panel.m_BackgroundColor1)
        Assert.Equal("GlobalColor3", panel.m_BackgroundColor2)
        ' The test expects each colour change to record one PushUndoModifyObject step and to ask
        ' the kernel to refresh the panel.
        Assert.Equal({"modify panel1", "modify panel1"}, kernel.UndoSteps)
        Assert.Contains("refresh panel1", output.ToString())
    End Sub

    <Fact>
    Public Sub GradientStyle_ZeroHidesTheSecondColour()
        panel.m_GradientStyle = 3
        Open()
        ' Changing the style from 3 to 0 should record exactly one undo step and hide the second
        ' colour.
        tab.cbBodyGradientStyle.SelectedIndex = 0

        Assert.Equal(0, panel.m_GradientStyle)
        Assert.False(tab.UcLibBackgroundColor2.Visible)
        Assert.Single(kernel.UndoSteps)
    End Sub

    <Fact>
    Public Sub Docking_ShowsItsPositionAndMessageOnlyWhenOn()
        Open()
        Assert.False(tab.dockingPosition.Visible)
        tab.cbxDocking.Checked = True
        Assert.True(panel.m_dockingEnabled)
        Assert.True(tab.dockingPosition.Visible And tab.FixModeMessageLabel.Visible)

        tab.dockingPosition.Position = 7
        Assert.Equal(7S, panel.m_dockingPosition)

        tab.cbxDocking.Checked = False
        Assert.False(panel.m_dockingEnabled)
        Assert.False(tab.dockingPosition.Visible Or tab.FixModeMessageLabel.Visible)
        ' Three changes were made (docking on, position 7, docking off), so the test expects three
        ' undo steps.
        Assert.Equal(3, kernel.UndoSteps.Count)
    End Sub

    <Fact>
    Public Sub Extension_SetsTheFullWidth()
        Open()
        tab.cbxExtensible.Checked = True

        Assert.True(panel.m_extensibleChecked)
        ' The test expects ticking the extension box to reach obj.fullwidth, the value that
        ' OBJPanel.SetIsFullWidth sets.
        Assert.True(obj.fullwidth)
        Assert.Single(kernel.UndoSteps)
    End Sub

    <Fact>
    Public Sub Extension_IsRefusedWhenTheParentIsNotThePage()
        ' The parent is changed before the panel is rebuilt, because OBJPanel works out
        ' m_extensibleEnabled in its constructor.
        obj.parent = New CLMHostObject(kernel, "container1", page)
        panel = New OBJPanel(obj)
        Open()

        Assert.False(tab.cbxExtensible.Enabled)
        Assert.True(tab.extensibleNoticeLabel.Visible)
    End Sub

    <Fact>
    Public Sub ParentChange_IsFollowedByTheBoxAndTheNotice()
        panel.m_extensibleChecked = True
        Open()
        obj.parent = New CLMHostObject(kernel, "container1", page)
        ' The test calls ParentChanged itself after changing the parent, just as
        ' PanelHost.MovePanel does. The test expects the checked box to be cleared as well as
        ' disabled.
        panel.ParentChanged()

        Assert.False(panel.m_extensibleEnabled)
        Assert.False(tab.cbxExtensible.Enabled Or tab.cbxExtensible.Checked)
        Assert.True(tab.extensibleNoticeLabel.Visible)

        obj.parent = page
        panel.ParentChanged()
        Assert.True(panel.m_extensibleEnabled And tab.cbxExtensible.Enabled)
        Assert.False(tab.extensibleNoticeLabel.Visible)
    End Sub

    <Fact>
    Public Sub BackgroundImage_IsChosenRefusedOrLeftAndRemoved()
        ' A random temporary folder keeps runs apart. The files are left empty, since only their
        ' names and extensions matter here.
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim sky As String = IO.Path.Combine(folder, "sky.png")
        Dim sea As String = IO.Path.Combine(folder, "sea.bmp")
        IO.File.WriteAllText(sky, "")
        IO.File.WriteAllText(sea, "")
        Open()

        ChooseImage(sky)
        Assert.Equal(sky, panel.m_BodyBGFilename)
        Assert.Single(kernel.UndoSteps)

        ' Choosing the same file a second time should record no new undo step.
        ChooseImage(sky)
        Assert.Single(kernel.UndoSteps)

        Dim message As String = Nothing
        ' The message box answer is armed before ChooseImage(sea), so two timers wait at once. The
        ' box's text is read by reflection from the field msgbox_text on Mono's MessageBoxForm.
        WhenShown("MessageBoxForm", Sub(box)
                                        message = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                        box.Close()
                                    End Sub)
        ChooseImage(sea)
        Assert.Equal(sky, panel.m_BodyBGFilename)
        Assert.Equal(sky, tab.txtFilename.Text)
        ' The test expects the message to be built from the first warning label, the valid
        ' extensions joined with ", ", a full stop, and then the second warning label.
        Assert.Equal(tab.labelExtensionWarning.Text & " gif, jpg, jpeg, png. " & tab.labelExtensionWarning2.Text, message)

        ' When the dialog is cancelled, the stub's GetImageFile returns "", and the test expects
        ' the file already chosen to stay.
        ChooseImage(Nothing)
        Assert.Equal(sky, panel.m_BodyBGFilename)

        tab.ButDelete.PerformClick()
        ' Joining the two strings lets one assertion check that both are empty.
        Assert.Equal("", panel.m_BodyBGFilename & tab.txtFilename.Text)
        Assert.Equal(3, kernel.UndoSteps.Count)
    End Sub

    <Fact>
    Public Sub Reset_RefillsFromTheOtherPanelWithoutUndo()
        Open()
        Dim other As New CLMHostObject(kernel, "panel2", page)
        Dim otherPanel As New OBJPanel(other) With {.m_BackgroundColor1 = "#00FF00", .m_GradientStyle = 1, .m_dockingEnabled = True}
        ' The test expects Reset to refill the controls from the other panel without recording
        ' undo and without touching the first panel's fields.
        tab.Reset(otherPanel, other)

        Assert.Equal("#00FF00", tab.UcLibBackgroundColor1.Couleur)
        Assert.Equal(1, tab.cbBodyGradientStyle.SelectedIndex)
        Assert.True(tab.cbxDocking.Checked)
        Assert.Empty(kernel.UndoSteps)
        Assert.Equal("GlobalColor1", panel.m_BackgroundColor1)

        ' After Reset, edits should reach otherPanel, and the undo step should name panel2.
        tab.cbxDocking.Checked = False
        Assert.False(otherPanel.m_dockingEnabled)
        Assert.Equal({"modify panel2"}, kernel.UndoSteps)
    End Sub

End Class
