' Stand-in for the host maker's library LMWebCreatorKernelRes11, which can't be had here: only the
' members that LMPanel calls, each doing its work in the plainest form.
Imports LMHypKernelWrp11

Namespace LMWebCreatorKernelRes11

    ''' <summary>The base of an object's property-grid class: the host object's common properties,
    ''' hidden in a grid until a subclass shows them.</summary>
    Public Class ClassBasePropertiesObject
        Public m_object As CLMObject
        Public m_kernel As CLMKernel
        ''' <summary>The grid that shows this object; the host sets it.</summary>
        Public m_propertygrid As PropertyGrid

        Public Sub SetObjectBase(ByVal obj As CLMObject)
            m_object = obj
            obj.GetKernel(m_kernel)
        End Sub

        <Browsable(False)> Public Overridable Property Padding As Integer
            Get
                Return m_object.padding
            End Get
            Set(ByVal value As Integer)
                m_object.padding = value
            End Set
        End Property

        <Browsable(False)> Public Overridable Property Padding_Left As Integer
            Get
                Return m_object.padding_left
            End Get
            Set(ByVal value As Integer)
                m_object.padding_left = value
            End Set
        End Property

        <Browsable(False)> Public Overridable Property Padding_Top As Integer
            Get
                Return m_object.padding_top
            End Get
            Set(ByVal value As Integer)
                m_object.padding_top = value
            End Set
        End Property

        <Browsable(False)> Public Overridable Property Padding_Right As Integer
            Get
                Return m_object.padding_right
            End Get
            Set(ByVal value As Integer)
                m_object.padding_right = value
            End Set
        End Property

        <Browsable(False)> Public Overridable Property Padding_Bottom As Integer
            Get
                Return m_object.padding_bottom
            End Get
            Set(ByVal value As Integer)
                m_object.padding_bottom = value
            End Set
        End Property

        <Browsable(False)> Public Overridable Property IsChildsAlign As String
            Get
                Return m_object.childs_align
            End Get
            Set(ByVal value As String)
                m_object.childs_align = value
            End Set
        End Property

        <Browsable(False)> Public Overridable Property DockInParent As String
            Get
                Return m_object.dock_in_parent
            End Get
            Set(ByVal value As String)
                m_object.dock_in_parent = value
            End Set
        End Property
    End Class

    ''' <summary>A grid category named by a key such as "CAT_CHILDREN_ALIGNMENT" (shown
    ''' "Children Alignment").</summary>
    Public Class GlobalizedCategory
        Inherits CategoryAttribute

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        Protected Overrides Function GetLocalizedString(ByVal value As String) As String
            Return StrConv(value.Replace("CAT_", "").Replace("_", " "), VbStrConv.ProperCase)
        End Function
    End Class

    ''' <summary>Shows a Boolean in the grid as True or False.</summary>
    Public Class TrueFalseConverter
        Inherits BooleanConverter
    End Class

    Namespace KernelManageObject
        ''' <summary>The base of a plug-in's own object; the host calls it.</summary>
        Public Class CLMManageObject
            ''' <summary>The host calls this after it moved the object into another parent.</summary>
            Public Overridable Sub ParentChanged()
            End Sub
        End Class
    End Namespace

    ''' <summary>A colour picker: the site's global colours and any plain colour (as #RRGGBB).</summary>
    Public Class UCLibColorCombo
        Inherits UserControl

        Public Event SettingChanged()

        Private ReadOnly m_label As New Label With {.AutoSize = True, .Top = 4}
        Private ReadOnly m_combo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 130}
        Private ReadOnly m_button As New Button With {.Text = "...", .Width = 28}
        Private m_couleur As String = ""

        Public Sub New()
            Controls.AddRange(New Control() {m_label, m_combo, m_button})
            AddHandler m_combo.SelectedIndexChanged, Sub() Couleur = CStr(m_combo.SelectedItem)
            AddHandler m_button.Click, AddressOf PickPlainColour
        End Sub

        Public Property CheckBoxTrans As Boolean
        Public Property HideTrans As Boolean
        Public Property NoPalette As Boolean

        Public Property LabelOffsetX As Integer
            Get
                Return m_label.Left
            End Get
            Set(ByVal value As Integer)
                m_label.Left = value
            End Set
        End Property

        Public Property ComboOffsetX As Integer
            Get
                Return m_combo.Left
            End Get
            Set(ByVal value As Integer)
                m_combo.Left = value
                m_button.Left = value + m_combo.Width + 4
            End Set
        End Property

        <Browsable(True)> Public Overrides Property Text As String
            Get
                Return m_label.Text
            End Get
            Set(ByVal value As String)
                m_label.Text = value
            End Set
        End Property

        ''' <summary>The colour; SettingChanged is raised whenever it changes.</summary>
        Public Property Couleur As String
            Get
                Return m_couleur
            End Get
            Set(ByVal value As String)
                If value = m_couleur Then Exit Property
                m_couleur = value
                If Not m_combo.Items.Contains(value) Then m_combo.Items.Add(value)
                m_combo.SelectedItem = value
                RaiseEvent SettingChanged()
            End Set
        End Property

        ''' <summary>Lists the site's global colours.</summary>
        Public Sub Init(ByVal kernel As CLMKernel)
            For i As Integer = 1 To 8
                If Not m_combo.Items.Contains("GlobalColor" & i) Then m_combo.Items.Add("GlobalColor" & i)
            Next
        End Sub

        Private Sub PickPlainColour(ByVal sender As Object, ByVal e As EventArgs)
            Using dialog As New ColorDialog
                If dialog.ShowDialog(Me) = DialogResult.OK Then Couleur = ColorTranslator.ToHtml(dialog.Color)
            End Using
        End Sub
    End Class

    ''' <summary>Shows the object's name and alternative text.</summary>
    Public Class UCManageNameAndAlt
        Inherits UserControl

        Private ReadOnly m_name As New TextBox With {.Left = 90, .Width = 200, .ReadOnly = True}
        Private ReadOnly m_alt As New TextBox With {.Left = 90, .Top = 26, .Width = 200, .ReadOnly = True}
        Private ReadOnly m_nameLabel As New Label With {.Top = 3, .Width = 85}

        Public Sub New()
            Controls.AddRange(New Control() {m_nameLabel, m_name, New Label With {.Text = "Alt text:", .Top = 29, .Width = 85}, m_alt})
        End Sub

        Public Sub Init(ByVal kernel As CLMKernel, ByVal obj As CLMObject, ByVal presetName As String)
            m_nameLabel.Text = presetName & " name:"
            m_name.Text = obj.objectname
            m_alt.Text = obj.alt
        End Sub
    End Class

    ''' <summary>Asks the user for an image file.</summary>
    Public Class ClassOpenFile
        Public m_kernel As CLMKernel

        ''' <summary>The chosen file's path, or "" when the user cancels. allFiles also offers files
        ''' of any type.</summary>
        Public Function GetImageFile(ByVal owner As IWin32Window, ByVal current As String, ByVal allFiles As Boolean) As String
            Using dialog As New OpenFileDialog
                dialog.Filter = "Images|*.gif;*.jpg;*.jpeg;*.png" & If(allFiles, "|All files|*.*", "")
                dialog.FileName = current
                If dialog.ShowDialog(owner) <> DialogResult.OK Then Return ""
                Return dialog.FileName
            End Using
        End Function
    End Class

    Public Module InitControls
        ''' <summary>Readies a plug-in's controls for the host. The stand-in's texts are English
        ''' only, so there is nothing to translate.</summary>
        Public Sub LMInitControls(ByVal controls As Control.ControlCollection, ByVal kernel As CLMKernel)
        End Sub
    End Module

End Namespace
