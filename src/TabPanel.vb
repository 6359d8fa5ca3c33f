' Edits a panel object's background colours, gradient style, docking, extensible setting and
' background image filename through a property tab. The constructor binds the panel and its
' wrapper, reads the application language and hides the name field outside jQuery Mobile mode.
' Init fills the controls from the panel once, and Reset rebinds the tab to another panel and
' fills it again. Each change handler pushes an undo snapshot of the wrapper, writes the new value
' to the panel, then calls ReflectPropertyChange with the object name.
Imports LMUtilRes11
Imports LMWebCreatorKernelRes11
Imports LMHypKernelWrp11

Public Class TabPanel

    Public m_objwrp As CLMObject
    Public WithEvents m_panel As OBJPanel
    Public m_kernel As CLMKernel
    Public lang As String
    Public slang As String


    Dim OpenFile As New ClassOpenFile
    ''' <summary>
    ''' Stays False while the controls are being filled, so change events raised by that filling
    ''' write nothing back and record no undo steps.
    ''' </summary>
    Dim m_blnInitDone As Boolean = False

    Public Sub New(ByVal objmanage As OBJPanel, ByVal obj As CLMObject)

        m_panel = objmanage
        m_objwrp = obj

        Dim langAndSlang As String
        Dim sArray() As String

        m_objwrp.GetKernel(m_kernel)
        m_kernel.GetAppliactionLanguage(langAndSlang)
        ' Expects a hyphenated code: "fr-FR" gives lang "fr" and slang "FR". A value with no
        ' hyphen leaves only one element, and reading sArray(1) then fails.
        sArray = langAndSlang.Split("-"c)
        lang = sArray(0)
        slang = sArray(1)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' The name field is shown only when the kernel reports the jQuery Mobile version.
        If Not m_kernel.isjQueryMobileVersion() Then
            PanelName.Visible = False
        End If

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        LMInitControls(Me.Controls, m_kernel)


    End Sub

    Public Sub Init()

        If m_blnInitDone Then
            Exit Sub
        End If

        Me.UcManageNameAndAlt1.Init(m_kernel, m_objwrp, m_panel.GetPresetName())
        UcLibBackgroundColor1.Init(m_kernel)
        UcLibBackgroundColor2.Init(m_kernel)

        ' The file dialog helper needs the kernel before butFNSelUp_Click calls GetImageFile.
        OpenFile.m_kernel = m_kernel

        FillPanelTab()

        m_blnInitDone = True
    End Sub

    Public Sub Reset(ByVal objmanage As OBJPanel, ByVal obj As CLMObject)
        ' Clearing the flag stops Init from exiting early, so the controls are refilled from the
        ' new panel.
        m_blnInitDone = False

        m_panel = objmanage
        m_objwrp = obj

        Me.Init()
    End Sub

    Private Sub setGradientVisibility()
        ' Style index 0 needs no second colour, so the second picker is hidden; any other index
        ' shows it.
        If m_panel.m_GradientStyle = 0 Then
            UcLibBackgroundColor2.Visible = False
        Else
            UcLibBackgroundColor2.Visible = True
        End If
    End Sub

    Private Sub setDockingVisibility()
        dockingPosition.Visible = m_panel.m_dockingEnabled
        FixModeMessageLabel.Visible = m_panel.m_dockingEnabled
    End Sub

    Private Sub FillPanelTab()

        UcLibBackgroundColor1.Couleur = m_panel.m_BackgroundColor1
        PanelGradient.Visible = True

        UcLibBackgroundColor2.Couleur = m_panel.m_BackgroundColor2
        ' Setting SelectedIndex raises SelectedIndexChanged, but the handler exits because the
        ' flag is still False.
        cbBodyGradientStyle.SelectedIndex = m_panel.m_GradientStyle
        setGradientVisibility()

        cbxDocking.Checked = m_panel.m_dockingEnabled
        dockingPosition.Position = m_panel.m_dockingPosition
        setDockingVisibility()

        ' In jQuery Mobile mode the extensible option is forced off and hidden, together with the
        ' background image controls. Otherwise it can be changed only when the panel's parent is
        ' the page, and the notice label explains when it cannot.
        If m_kernel.isjQueryMobileVersion() Then
            cbxExtensible.Checked = False
            cbxExtensible.Enabled = False
            cbxExtensible.Visible = False
            extensibleNoticeLabel.Visible = False
            Label8.Visible = False
            txtFilename.Visible = False
            butFNSelUp.Visible = False
            ButDelete.Visible = False
        Else
            cbxExtensible.Checked = m_panel.m_extensibleChecked
            cbxExtensible.Enabled = m_panel.IsParentThePage()
            extensibleNoticeLabel.Visible = Not cbxExtensible.Enabled
        End If
        txtFilename.Text = m_panel.m_BodyBGFilename

    End Sub

    Private Sub UcLibBackgroundColor1_SettingChanged() Handles UcLibBackgroundColor1.SettingChanged


        If Not m_blnInitDone Then
            Exit Sub
        End If

        ' The undo snapshot is taken before the assignment, so undo restores the previous colour.
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_panel.m_BackgroundColor1 = UcLibBackgroundColor1.Couleur
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)

    End Sub

    Private Sub UcLibBackgroundColor2_SettingChanged() Handles UcLibBackgroundColor2.SettingChanged

        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_panel.m_BackgroundColor2 = UcLibBackgroundColor2.Couleur
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)

    End Sub

    Private Sub cbBodyGradientStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBodyGradientStyle.SelectedIndexChanged
        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_panel.m_GradientStyle = cbBodyGradientStyle.SelectedIndex
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)

        setGradientVisibility()
    End Sub

    Private Sub dockingPosition_PositionChanged() Handles dockingPosition.PositionChanged
        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_panel.m_dockingPosition = dockingPosition.Position
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
    End Sub

    Private Sub cbxDocking_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDocking.CheckedChanged
        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_panel.m_dockingEnabled = cbxDocking.Checked
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)

        setDockingVisibility()
    End Sub

    Private Sub cbxExtensible_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxExtensible.CheckedChanged
        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_panel.m_extensibleChecked = cbxExtensible.Checked
        ' Besides storing the flag, the panel is told to switch full-width layout on or off.
        m_panel.SetIsFullWidth(m_kernel, cbxExtensible.Checked)
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
    End Sub

    Private Sub m_panel_OnParentChange() Handles m_panel.OnParentChange
        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.PushUndoModifyObject(m_objwrp, False)

        ' If the wrapper is not an OBJPanel, the cast yields Nothing and the settings are read
        ' from m_panel with the box unchecked. Otherwise they come from the cast object.
        Dim objpanel As OBJPanel = TryCast(m_objwrp, OBJPanel)
        If m_kernel.isjQueryMobileVersion() Then
            extensibleNoticeLabel.Visible = False
            cbxExtensible.Enabled = False
            cbxExtensible.Visible = False
            ' Changing Checked here raises cbxExtensible_CheckedChanged, which pushes its own undo
            ' step and writes the value back, because initialisation is already done.
            cbxExtensible.Checked = False
        Else
            If objpanel Is Nothing Then
                extensibleNoticeLabel.Visible = Not m_panel.m_extensibleEnabled
                cbxExtensible.Enabled = m_panel.m_extensibleEnabled
                cbxExtensible.Checked = False
            Else
                extensibleNoticeLabel.Visible = Not objpanel.m_extensibleEnabled
                cbxExtensible.Enabled = objpanel.m_extensibleEnabled
                cbxExtensible.Checked = objpanel.m_extensibleChecked
            End If

        End If


        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
    End Sub


    Private Sub butFNSelUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFNSelUp.Click

        Dim sshort As String

        ' An empty result or the unchanged name leaves everything as it is and records no undo
        ' step.
        sshort = OpenFile.GetImageFile(Me, txtFilename.Text, True)

        If (sshort = "") Then
            Exit Sub
        End If

        If sshort = txtFilename.Text Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp, False)

        Dim name As String = ""

        txtFilename.Text = sshort
        name = m_panel.m_BodyBGFilename
        m_panel.m_BodyBGFilename = txtFilename.Text

        ' The new name is stored first so the panel can check it; Nothing means the extension was
        ' rejected. The old name is then restored and the valid extensions are listed, though the
        ' undo step has already been pushed.
        If m_panel.GetImageFilenameForHTML() Is Nothing Then
            m_panel.m_BodyBGFilename = name
            txtFilename.Text = name
            MsgBox(Me.labelExtensionWarning.Text & " " & String.Join(", ", m_panel.validExtensions) & ". " & Me.labelExtensionWarning2.Text)
        End If

        UpdatePreview()

    End Sub

    ''' <summary>
    ''' There is no initialisation check here; UpdatePreview applies it before reflecting the
    ''' change.
    ''' </summary>
    Private Sub ButDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButDelete.Click

        m_kernel.PushUndoModifyObject(m_objwrp, False)
        txtFilename.Text = ""
        m_panel.m_BodyBGFilename = ""
        UpdatePreview()
    End Sub


    ''' <summary>
    ''' Shared by both filename handlers so the change is reflected only after Init has completed.
    ''' </summary>
    Private Sub UpdatePreview()
        If Not m_blnInitDone Then
            Exit Sub
        End If

        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
    End Sub

End Class
