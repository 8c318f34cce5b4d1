' Stand-in for the YaTabControl of GrayIris (GrayIris.Utilities.UI.Controls): the tab control that
' holds NewbieIDE's editor and log pages, built on Windows Forms' TabControl so that Mono runs it.
' Only the members NewbieIDE calls are here; the drawing options are held, not drawn.

Public Class YaTabControl
    Inherits TabControl

    ''' <summary>Raised when the selected page changes.</summary>
    Public Event TabChanged As EventHandler

    Public Property ActiveColor As Color
    Public Property BorderColor As Color
    Public Property InactiveColor As Color
    Public Property ImageIndex As Integer = -1
    Public Property ScrollButtonStyle As YaScrollButtonStyle
    Public Property TabDock As DockStyle = DockStyle.Top
    Public Property TabDrawer As VsTabDrawer
    Public Property TabFont As Font

    Public Shadows Property SelectedTab As YaTabPage
        Get
            Return CType(MyBase.SelectedTab, YaTabPage)
        End Get
        Set(ByVal value As YaTabPage)
            MyBase.SelectedTab = value
        End Set
    End Property

    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        RaiseEvent TabChanged(Me, e)
    End Sub

    ''' <summary>A right click selects the tab under the mouse, so the tab menu acts on that tab.</summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            For i As Integer = 0 To TabCount - 1
                If GetTabRect(i).Contains(e.Location) Then SelectedIndex = i
            Next
        End If
        MyBase.OnMouseDown(e)
    End Sub
End Class

''' <summary>A page of a YaTabControl; its Text is shown on its tab.</summary>
Public Class YaTabPage
    Inherits TabPage
End Class

''' <summary>The drawer the designer hands to TabDrawer; the stand-in leaves drawing to TabControl.</summary>
Public Class VsTabDrawer
End Class

Public Enum YaScrollButtonStyle
    OnMouseOver
End Enum
