' Stand-in for the host maker's library LMUtilRes11, which can't be had here: only the controls
' that LMPanel uses.
Namespace LMUtilRes11

    ''' <summary>Shows a file's path; it is chosen elsewhere, so the box is read-only.</summary>
    Public Class LMPathBox
        Inherits TextBox

        Public Sub New()
            [ReadOnly] = True
        End Sub
    End Class

    ''' <summary>Picks one of nine positions, from top left (0) to bottom right (8).</summary>
    Public Class LMTextPos
        Inherits ComboBox

        Public Event PositionChanged()

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Items.AddRange(New Object() {"Top left", "Top", "Top right", "Left", "Centre", "Right", "Bottom left", "Bottom", "Bottom right"})
        End Sub

        Public Property Position As Short
            Get
                Return CShort(SelectedIndex)
            End Get
            Set(ByVal value As Short)
                SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent PositionChanged()
        End Sub
    End Class

End Namespace
