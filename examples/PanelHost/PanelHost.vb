' An example host: does the host program's part for LMPanel and no more. A page holds two panels
' and a container; the window shows the selected panel's tab and property grid.
' Run: PanelHost.exe [language, such as fr-FR] [--jqm for the jQuery Mobile version]
Imports System.Windows.Forms
Imports LMHypKernelWrp11
Imports LMPanel

Public Module PanelHost

    ''' <summary>
    ''' m_objects and m_panels are parallel: index i of each is the same panel, and m_selected (0 or
    ''' 1) picks the entry in both arrays at once.
    ''' </summary>
    Private m_objects() As CLMHostObject
    Private m_panels() As OBJPanel
    Private m_page, m_container As CLMHostObject
    Private m_selected As Integer
    Private m_tab As TabPanel
    Private ReadOnly m_grid As New PropertyGrid With {.Dock = DockStyle.Fill}

    Public Sub Main(ByVal args() As String)
        ' The first argument is the language unless it is "--jqm", and "--jqm" anywhere turns on
        ' the jQuery Mobile version. For example, "PanelHost.exe --jqm" gives en-US with jQuery
        ' Mobile on, and "PanelHost.exe fr-FR" gives fr-FR with it off.
        Dim kernel As New CLMKernel(If(args.Length > 0 AndAlso args(0) <> "--jqm", args(0), "en-US"), args.Contains("--jqm"))
        m_page = New CLMHostObject(kernel, "page", Nothing)
        m_container = New CLMHostObject(kernel, "container1", m_page)
        ' Both panels start with the page as their parent, and the page has no parent, so
        ' OBJPanel.IsParentThePage is true for them until MovePanel puts one into container1.
        m_objects = {New CLMHostObject(kernel, "panel1", m_page), New CLMHostObject(kernel, "panel2", m_page)}
        m_panels = {New OBJPanel(m_objects(0)), New OBJPanel(m_objects(1))}

        ' One TabPanel is created, for panel 0, and is then called Init, the same New-then-Init
        ' order the tests use. Later selections go through Reset instead of building a new tab.
        m_tab = New TabPanel(m_panels(0), m_objects(0)) With {.Dock = DockStyle.Left}
        m_tab.Init()
        ShowProperties()

        Dim selectOther As New Button With {.Text = "Select the other panel", .AutoSize = True}
        AddHandler selectOther.Click, AddressOf SelectOtherPanel
        Dim move As New Button With {.Text = "Move into the container or back onto the page", .AutoSize = True}
        AddHandler move.Click, AddressOf MovePanel
        Dim actions As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        actions.Controls.AddRange(New Control() {selectOther, move})

        Dim window As New Form With {.Text = "Panel host", .Width = 760, .Height = 480}
        ' m_grid is added first, so it gets index 0. WinForms lays out docked controls from the
        ' last index to the first, so actions takes the top, m_tab the left, and the Fill grid
        ' gets what remains.
        window.Controls.AddRange(New Control() {m_grid, m_tab, actions})
        Application.Run(window)
    End Sub

    Private Sub ShowProperties()
        ' A new property object is built for the current selection each time. Its m_propertygrid
        ' is set before it goes into the grid, so the object can reach the grid that shows it.
        Dim properties As New PanelPropertyClass(m_objects(m_selected), m_panels(m_selected))
        properties.m_propertygrid = m_grid
        m_grid.SelectedObject = properties
    End Sub

    Private Sub SelectOtherPanel(ByVal sender As Object, ByVal e As EventArgs)
        ' 1 - m_selected toggles the index between 0 and 1.
        m_selected = 1 - m_selected
        m_tab.Reset(m_panels(m_selected), m_objects(m_selected))
        ShowProperties()
    End Sub

    Private Sub MovePanel(ByVal sender As Object, ByVal e As EventArgs)
        Dim obj As CLMHostObject = m_objects(m_selected)
        ' The parent is flipped between the page and the container. ParentChanged must follow, so
        ' that OBJPanel works out m_extensibleEnabled again and raises OnParentChange. Without
        ' that call the panel keeps the value it had under the old parent.
        obj.parent = If(obj.parent Is m_page, m_container, m_page)
        m_panels(m_selected).ParentChanged()
    End Sub

End Module
