Partial Class TabPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabPanel))
        Me.ImageUtilList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbxExtensible = New System.Windows.Forms.CheckBox()
        Me.butFNSelUp = New System.Windows.Forms.Button()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.PanelGradient = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.UcLibBackgroundColor2 = New LMWebCreatorKernelRes11.UCLibColorCombo()
        Me.cbBodyGradientStyle = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.labelExtensionWarning2 = New System.Windows.Forms.Label()
        Me.labelExtensionWarning = New System.Windows.Forms.Label()
        Me.extensibleNoticeLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFilename = New LMUtilRes11.LMPathBox()
        Me.FixModeMessageLabel = New System.Windows.Forms.Label()
        Me.PanelDocking = New System.Windows.Forms.Panel()
        Me.cbxDocking = New System.Windows.Forms.CheckBox()
        Me.dockingPosition = New LMUtilRes11.LMTextPos()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UcLibBackgroundColor1 = New LMWebCreatorKernelRes11.UCLibColorCombo()
        Me.PanelName = New System.Windows.Forms.Panel()
        Me.UcManageNameAndAlt1 = New LMWebCreatorKernelRes11.UCManageNameAndAlt()
        Me.PanelGradient.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelDocking.SuspendLayout()
        Me.PanelName.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageUtilList
        '
        Me.ImageUtilList.ImageStream = CType(resources.GetObject("ImageUtilList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageUtilList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageUtilList.Images.SetKeyName(0, "")
        Me.ImageUtilList.Images.SetKeyName(1, "")
        Me.ImageUtilList.Images.SetKeyName(2, "")
        Me.ImageUtilList.Images.SetKeyName(3, "")
        Me.ImageUtilList.Images.SetKeyName(4, "")
        Me.ImageUtilList.Images.SetKeyName(5, "")
        Me.ImageUtilList.Images.SetKeyName(6, "delete.gif")
        '
        'cbxExtensible
        '
        resources.ApplyResources(Me.cbxExtensible, "cbxExtensible")
        Me.cbxExtensible.Name = "cbxExtensible"
        Me.ToolTip1.SetToolTip(Me.cbxExtensible, resources.GetString("cbxExtensible.ToolTip"))
        Me.cbxExtensible.UseVisualStyleBackColor = True
        '
        'butFNSelUp
        '
        resources.ApplyResources(Me.butFNSelUp, "butFNSelUp")
        Me.butFNSelUp.ImageList = Me.ImageUtilList
        Me.butFNSelUp.Name = "butFNSelUp"
        Me.ToolTip1.SetToolTip(Me.butFNSelUp, resources.GetString("butFNSelUp.ToolTip"))
        '
        'ButDelete
        '
        resources.ApplyResources(Me.ButDelete, "ButDelete")
        Me.ButDelete.ImageList = Me.ImageUtilList
        Me.ButDelete.Name = "ButDelete"
        Me.ToolTip1.SetToolTip(Me.ButDelete, resources.GetString("ButDelete.ToolTip"))
        '
        'PanelGradient
        '
        resources.ApplyResources(Me.PanelGradient, "PanelGradient")
        Me.PanelGradient.Controls.Add(Me.Label7)
        Me.PanelGradient.Controls.Add(Me.UcLibBackgroundColor2)
        Me.PanelGradient.Controls.Add(Me.cbBodyGradientStyle)
        Me.PanelGradient.Name = "PanelGradient"
        Me.ToolTip1.SetToolTip(Me.PanelGradient, resources.GetString("PanelGradient.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'UcLibBackgroundColor2
        '
        resources.ApplyResources(Me.UcLibBackgroundColor2, "UcLibBackgroundColor2")
        Me.UcLibBackgroundColor2.CheckBoxTrans = False
        Me.UcLibBackgroundColor2.ComboOffsetX = 64
        Me.UcLibBackgroundColor2.Couleur = "GlobalColor1"
        Me.UcLibBackgroundColor2.HideTrans = False
        Me.UcLibBackgroundColor2.LabelOffsetX = 0
        Me.UcLibBackgroundColor2.Name = "UcLibBackgroundColor2"
        Me.UcLibBackgroundColor2.NoPalette = False
        Me.ToolTip1.SetToolTip(Me.UcLibBackgroundColor2, resources.GetString("UcLibBackgroundColor2.ToolTip"))
        '
        'cbBodyGradientStyle
        '
        resources.ApplyResources(Me.cbBodyGradientStyle, "cbBodyGradientStyle")
        Me.cbBodyGradientStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBodyGradientStyle.FormattingEnabled = True
        Me.cbBodyGradientStyle.Items.AddRange(New Object() {resources.GetString("cbBodyGradientStyle.Items"), resources.GetString("cbBodyGradientStyle.Items1"), resources.GetString("cbBodyGradientStyle.Items2"), resources.GetString("cbBodyGradientStyle.Items3"), resources.GetString("cbBodyGradientStyle.Items4")})
        Me.cbBodyGradientStyle.Name = "cbBodyGradientStyle"
        Me.ToolTip1.SetToolTip(Me.cbBodyGradientStyle, resources.GetString("cbBodyGradientStyle.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.labelExtensionWarning2)
        Me.Panel1.Controls.Add(Me.labelExtensionWarning)
        Me.Panel1.Controls.Add(Me.extensibleNoticeLabel)
        Me.Panel1.Controls.Add(Me.ButDelete)
        Me.Panel1.Controls.Add(Me.butFNSelUp)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtFilename)
        Me.Panel1.Controls.Add(Me.cbxExtensible)
        Me.Panel1.Controls.Add(Me.FixModeMessageLabel)
        Me.Panel1.Controls.Add(Me.PanelDocking)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.UcLibBackgroundColor1)
        Me.Panel1.Controls.Add(Me.PanelGradient)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'labelExtensionWarning2
        '
        resources.ApplyResources(Me.labelExtensionWarning2, "labelExtensionWarning2")
        Me.labelExtensionWarning2.ForeColor = System.Drawing.Color.Red
        Me.labelExtensionWarning2.Name = "labelExtensionWarning2"
        Me.ToolTip1.SetToolTip(Me.labelExtensionWarning2, resources.GetString("labelExtensionWarning2.ToolTip"))
        '
        'labelExtensionWarning
        '
        resources.ApplyResources(Me.labelExtensionWarning, "labelExtensionWarning")
        Me.labelExtensionWarning.ForeColor = System.Drawing.Color.Red
        Me.labelExtensionWarning.Name = "labelExtensionWarning"
        Me.ToolTip1.SetToolTip(Me.labelExtensionWarning, resources.GetString("labelExtensionWarning.ToolTip"))
        '
        'extensibleNoticeLabel
        '
        resources.ApplyResources(Me.extensibleNoticeLabel, "extensibleNoticeLabel")
        Me.extensibleNoticeLabel.ForeColor = System.Drawing.Color.Red
        Me.extensibleNoticeLabel.Name = "extensibleNoticeLabel"
        Me.ToolTip1.SetToolTip(Me.extensibleNoticeLabel, resources.GetString("extensibleNoticeLabel.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'txtFilename
        '
        resources.ApplyResources(Me.txtFilename, "txtFilename")
        Me.txtFilename.Name = "txtFilename"
        Me.ToolTip1.SetToolTip(Me.txtFilename, resources.GetString("txtFilename.ToolTip"))
        '
        'FixModeMessageLabel
        '
        resources.ApplyResources(Me.FixModeMessageLabel, "FixModeMessageLabel")
        Me.FixModeMessageLabel.ForeColor = System.Drawing.Color.Red
        Me.FixModeMessageLabel.Name = "FixModeMessageLabel"
        Me.ToolTip1.SetToolTip(Me.FixModeMessageLabel, resources.GetString("FixModeMessageLabel.ToolTip"))
        '
        'PanelDocking
        '
        resources.ApplyResources(Me.PanelDocking, "PanelDocking")
        Me.PanelDocking.Controls.Add(Me.cbxDocking)
        Me.PanelDocking.Controls.Add(Me.dockingPosition)
        Me.PanelDocking.Name = "PanelDocking"
        Me.ToolTip1.SetToolTip(Me.PanelDocking, resources.GetString("PanelDocking.ToolTip"))
        '
        'cbxDocking
        '
        resources.ApplyResources(Me.cbxDocking, "cbxDocking")
        Me.cbxDocking.Name = "cbxDocking"
        Me.ToolTip1.SetToolTip(Me.cbxDocking, resources.GetString("cbxDocking.ToolTip"))
        Me.cbxDocking.UseVisualStyleBackColor = True
        '
        'dockingPosition
        '
        resources.ApplyResources(Me.dockingPosition, "dockingPosition")
        Me.dockingPosition.Name = "dockingPosition"
        Me.dockingPosition.Position = CType(0, Short)
        Me.ToolTip1.SetToolTip(Me.dockingPosition, resources.GetString("dockingPosition.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'UcLibBackgroundColor1
        '
        resources.ApplyResources(Me.UcLibBackgroundColor1, "UcLibBackgroundColor1")
        Me.UcLibBackgroundColor1.CheckBoxTrans = False
        Me.UcLibBackgroundColor1.ComboOffsetX = 64
        Me.UcLibBackgroundColor1.Couleur = "GlobalColor1"
        Me.UcLibBackgroundColor1.HideTrans = False
        Me.UcLibBackgroundColor1.LabelOffsetX = 0
        Me.UcLibBackgroundColor1.Name = "UcLibBackgroundColor1"
        Me.UcLibBackgroundColor1.NoPalette = False
        Me.ToolTip1.SetToolTip(Me.UcLibBackgroundColor1, resources.GetString("UcLibBackgroundColor1.ToolTip"))
        '
        'PanelName
        '
        resources.ApplyResources(Me.PanelName, "PanelName")
        Me.PanelName.Controls.Add(Me.UcManageNameAndAlt1)
        Me.PanelName.Name = "PanelName"
        Me.ToolTip1.SetToolTip(Me.PanelName, resources.GetString("PanelName.ToolTip"))
        '
        'UcManageNameAndAlt1
        '
        resources.ApplyResources(Me.UcManageNameAndAlt1, "UcManageNameAndAlt1")
        Me.UcManageNameAndAlt1.Name = "UcManageNameAndAlt1"
        Me.ToolTip1.SetToolTip(Me.UcManageNameAndAlt1, resources.GetString("UcManageNameAndAlt1.ToolTip"))
        '
        'TabPanel
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelName)
        Me.Name = "TabPanel"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.PanelGradient.ResumeLayout(False)
        Me.PanelGradient.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelDocking.ResumeLayout(False)
        Me.PanelDocking.PerformLayout()
        Me.PanelName.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageUtilList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Friend WithEvents PanelGradient As Panel
    Friend WithEvents Label7 As Label
    Public WithEvents UcLibBackgroundColor2 As LMWebCreatorKernelRes11.UCLibColorCombo
    Friend WithEvents cbBodyGradientStyle As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PanelName As Panel
    Friend WithEvents UcManageNameAndAlt1 As LMWebCreatorKernelRes11.UCManageNameAndAlt
    Friend WithEvents Label4 As Label
    Friend WithEvents dockingPosition As LMUtilRes11.LMTextPos
    Friend WithEvents PanelDocking As Panel
    Friend WithEvents cbxDocking As CheckBox
    Friend WithEvents FixModeMessageLabel As Label
    Friend WithEvents cbxExtensible As CheckBox
    Friend WithEvents butFNSelUp As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents txtFilename As LMUtilRes11.LMPathBox
    Friend WithEvents ButDelete As Button
    Friend WithEvents extensibleNoticeLabel As Label
    Public WithEvents UcLibBackgroundColor1 As LMWebCreatorKernelRes11.UCLibColorCombo
    Friend WithEvents labelExtensionWarning As Label
    Friend WithEvents labelExtensionWarning2 As Label
End Class
