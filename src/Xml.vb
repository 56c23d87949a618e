Imports System.Text.RegularExpressions
Module Xml
    ''' <summary>
    ''' Matches an element by its literal name, lazily up to the first closing tag with that name,
    ''' so a nested element of the same name cuts the content short. An opening tag that has
    ''' attributes never matches.
    ''' </summary>
    Private Const _tagFormat As String = "<{0}>(?<content>.*?)</{0}>"
    ''' <summary>
    ''' A path is a word name, then an optional [index], then an optional "." and the rest of the
    ''' path; for example, "order[1].item" gives name "order", index 1 and more "item".
    ''' </summary>
    Private Const _nameFormat As String = "^(?<name>\w+)(\[(?<index>\d+)])?(\.(?<more>.+))?$"
    Private _nameFinder As New Regex(_nameFormat, RegexOptions.IgnoreCase Or RegexOptions.Compiled)

    ''' <summary>
    ''' Resolves the path one segment at a time: each step narrows xml to the content of the chosen
    ''' occurrence, then recurses on the rest of the path. For example,
    ''' "&lt;a&gt;&lt;b&gt;1&lt;/b&gt;&lt;b&gt;2&lt;/b&gt;&lt;/a&gt;" with path "a.b[1]" yields "2".
    ''' </summary>
    Public Function XmlReader(ByVal xml As String, ByVal tagPath As String) As String
        If xml Is Nothing OrElse tagPath Is Nothing Then Return String.Empty
        Dim index As Integer
        Dim matches As MatchCollection = _nameFinder.Matches(tagPath)
        ' The pattern is anchored at both ends, so a path with spaces or a leading dot gives no
        ' match and returns empty.
        If matches.Count = 0 Then Return String.Empty
        Dim more As String = Nothing
        Dim found As Match = matches(0)
        Dim name As String = found.Groups("name").Captures(0).Value
        Dim indexCaptures As CaptureCollection = found.Groups("index").Captures
        ' With no [index] the first occurrence is used; an index too large for Integer makes
        ' Integer.Parse throw.
        If indexCaptures.Count > 0 Then index = Integer.Parse(indexCaptures(0).Value)
        If index < 0 Then index = 0
        Dim moreCaptures As CaptureCollection = found.Groups("more").Captures
        If moreCaptures.Count > 0 Then more = moreCaptures(0).Value
        matches = Regex.Matches(xml, String.Format(_tagFormat, name), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        ' An index beyond the number of occurrences returns empty rather than failing.
        If index >= matches.Count Then Return String.Empty
        xml = matches(index).Groups("content").Captures(0).Value
        If more Is Nothing Then Return xml
        Return XmlReader(xml, more)
    End Function

    ''' <summary>
    ''' Builds an XML fragment by appending text in call order; it adds no root element or
    ''' declaration.
    ''' </summary>
    Public Class XmlWriter
        Private _content As New System.Text.StringBuilder

        Public Sub Tag(ByVal name As String, ByVal value As String)
            ' A blank value writes no element at all, so XmlReader later returns an empty string
            ' just as it does for a missing tag. Only the value is escaped; the tag name is used
            ' as given.
            If IsBlank(value) Then Exit Sub
            _content.Append(String.Format("<{0}>{1}</{0}>", name, System.Security.SecurityElement.Escape(value)))
        End Sub
        Public Sub TagOpen(ByVal name As String)
            _content.Append(String.Format("<{0}>", name))
        End Sub
        Public Sub TagShut(ByVal name As String)
            _content.Append(String.Format("</{0}>", name))
        End Sub
        '----------------------------------------------------------------------------------------
        '-- Lists
        '----------------------------------------------------------------------------------------
        Public Sub Tag(ByVal list As List)
            For Each name As String In list.Names
                Tag(name, list(name))
            Next
        End Sub
        ''' <summary>
        ''' Wraps each inner list in an element named by its key; for example, key "item" holding
        ''' x=1 gives "&lt;item&gt;&lt;x&gt;1&lt;/x&gt;&lt;/item&gt;". The wrapper is still written
        ''' when every inner value is blank.
        ''' </summary>
        Public Sub Tag(ByVal list As ListOfLists)
            For Each name As String In list.Names
                Me.TagOpen(name)
                Me.Tag(list(name))
                Me.TagShut(name)
            Next
        End Sub
        '----------------------------------------------------------------------------------------
        '-- Utilities
        '----------------------------------------------------------------------------------------
        Public Overrides Function ToString() As String
            Return _content.ToString
        End Function
        Public Sub Clear()
            ' Setting Length to zero empties the builder so the writer can be reused.
            _content.Length = 0
        End Sub
    End Class
End Module
