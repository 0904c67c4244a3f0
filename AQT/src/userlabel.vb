''' <summary>
''' A label that acts as a link button: it takes MouseOverColor while the mouse is over it, and
''' when it is checked (by a click where CheckOnClick is set, or by code) it keeps CheckedColor;
''' otherwise it shows BaseColor.
''' </summary>
Public Class userlabel
    Inherits Label

    Private m_checked As Boolean
    Private m_mouseover As Boolean
    Private m_forecolor As Color = SystemColors.ControlText
    Public BaseColor As Color = Color.White
    Public CheckedColor As Color = Color.LightCyan
    Public MouseOverColor As Color = Color.LightGray
    Public CheckedForeColor As Color = Color.Empty
    Public MouseOverForeColor As Color = Color.Empty
    Public CheckOnClick As Boolean

    Public Property Checked() As Boolean
        Get
            Return m_checked
        End Get
        Set(ByVal value As Boolean)
            m_checked = value
            init_colors()
        End Set
    End Property

    ''' <summary>
    ''' Shows the colours that fit the label's state; called again after its colours are changed.
    ''' </summary>
    Public Sub init_colors()
        Dim fore As Color = Color.Empty
        If m_mouseover Then
            MyBase.BackColor = MouseOverColor
            fore = MouseOverForeColor
        ElseIf m_checked Then
            MyBase.BackColor = CheckedColor
            fore = CheckedForeColor
        Else
            MyBase.BackColor = BaseColor
        End If
        If fore.IsEmpty Then fore = m_forecolor
        MyBase.ForeColor = fore
    End Sub

    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            m_forecolor = value ' the colour when neither checked nor under the mouse
            MyBase.ForeColor = value
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        m_mouseover = True
        init_colors()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        m_mouseover = False
        init_colors()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If CheckOnClick Then m_checked = True
        MyBase.OnClick(e)
    End Sub
End Class
