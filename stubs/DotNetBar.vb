' Stand-in for DevComponents.DotNetBar, a commercial control library: the controls and enums
' that the designer files use, built on the WinForms controls.
Namespace DevComponents.DotNetBar
    Public Enum eCornerType
        Square
    End Enum

    Public Enum eDotNetBarStyle
        Office2010
    End Enum

    Public Enum eButtonColor
        Orange
    End Enum

    Public Class ButtonX
        Inherits Button
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
    End Class

    Public Class Bar
        Inherits ToolStrip
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    Public Class ButtonItem
        Inherits ToolStripButton
    End Class

    Public Class BackgroundStyleSettings
        Public Property CornerType As eCornerType
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    ' A two-state switch that a click toggles, showing OnText or OffText for its state.
    Public Class SwitchButton
        Inherits CheckBox
        Public Property OnText As String = "ON"
        Public Property OffText As String = "OFF"
        Public Property BackgroundStyle As New BackgroundStyleSettings
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            Appearance = Appearance.Button
        End Sub

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(Checked, OnText, OffText)
            End Get
            Set(value As String)
            End Set
        End Property
    End Class
End Namespace
