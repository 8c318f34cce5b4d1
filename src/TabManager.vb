' Tells whether tab pages of a YaTabControl hold an editor form and returns that form, reading it
' from each page's Tag. The type check is exact, so a Tag holding a subclass of frmEditor does not
' count.
Imports GrayIris.Utilities.UI

Public Class TabManager
    Private Tabs As Controls.YaTabControl

    Public Sub New(ByVal pTabs As Controls.YaTabControl)
        Tabs = pTabs
    End Sub

    Public Function IsSelectedTabEditor() As Boolean
        Return Tabs.SelectedTab.Tag.GetType() Is GetType(frmEditor)
    End Function

    Public Function IsEditorAt(ByVal index As Integer) As Boolean
        Return Tabs.Controls(index).Tag.GetType() Is GetType(frmEditor)
    End Function

    Public Function IsEditor(ByVal page As Controls.YaTabPage) As Boolean
        Return page.Tag.GetType() Is GetType(frmEditor)
    End Function

    Public Function GetSelectedEditor() As frmEditor
        If IsSelectedTabEditor() Then
            Return DirectCast(Tabs.SelectedTab.Tag, frmEditor)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing instead of casting when the page at index holds something other than an
    ''' editor.
    ''' </summary>
    Public Function GetEditorAt(ByVal index As Integer) As frmEditor
        If IsEditorAt(index) Then
            Return DirectCast(Tabs.Controls(index).Tag, frmEditor)
        Else
            Return Nothing
        End If
    End Function
End Class
