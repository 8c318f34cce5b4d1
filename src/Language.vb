' Loads interface phrases and a font from an XML file and serves them by key. Load sends the
' root's "phrases" and "setting" children to LoadPhrase and LoadSetting, which fill mPhrase and
' mFont. GetPhrase, SetPhrase and GetFont then read or change that state.
Imports System.Xml

Public Class Language
	Private mPhrase As New Hashtable
	Private mFont As Font

    Public Sub Load(ByVal filename As String)
        Dim xml As New XmlDocument
        ' Clearing the resolver stops external DTDs and entities from being fetched.
        xml.XmlResolver = Nothing
        xml.Load(filename)

        ' Treats the document's second child as the root, which fits a file that opens with an XML
        ' declaration.
        Dim root As XmlNode = xml.ChildNodes(1)
        For Each i As XmlNode In root
            If i.Name = "phrases" Then
                LoadPhrase(i)
            ElseIf i.Name = "setting" Then
                LoadSetting(i)
            End If
        Next
    End Sub

    Private Sub LoadFont(ByVal xml As XmlNode)
        Dim name As String = "Segoe UI"
        Dim size As Integer = 9

        For Each i As XmlNode In xml
            If i.Name = "name" Then name = i.InnerText
            If i.Name = "size" Then size = CInt(i.InnerText)
        Next

        ' Name and size default to Segoe UI at 9 points when those children are absent. A
        ' non-numeric size makes CInt throw.
        mFont = New Font(name, size)
    End Sub

    Public Function GetFont()
        Return mFont
    End Function

    Private Sub LoadSetting(ByVal xml As XmlNode)
        For Each i As XmlNode In xml.ChildNodes
            If i.Name = "font" Then
                LoadFont(i)
            End If
        Next
    End Sub

    Private Sub LoadPhrase(ByVal xml As XmlNode)
        For Each i As XmlNode In xml.ChildNodes
            ' Uses the "value" attribute as the key and the inner text as the phrase. A repeated
            ' key keeps the last text.
            mPhrase.Item(i.Attributes("value").Value) = i.InnerText
        Next
    End Sub

    Public Function GetPhrase(ByVal phrase As String) As String
        If mPhrase.Contains(phrase) Then
            Return CStr(mPhrase.Item(phrase))
        Else
            ' An unknown key yields an empty string rather than Nothing.
            Return ""
        End If
    End Function

    Public Sub SetPhrase(ByVal phrase As String, ByVal value As String)
        mPhrase.Item(phrase) = value
    End Sub
End Class
