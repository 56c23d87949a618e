Module General
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    '-- Testers for Nothing and Blank
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function IsNothing(ByVal value As Object) As Boolean
        Return value Is Nothing
    End Function
    Public Function NotNothing(ByVal value As Object) As Boolean
        Return (Not (value Is Nothing))
    End Function
    Public Function IsBlank(ByVal value As String) As Boolean
        Return String.IsNullOrEmpty(value)
    End Function
    Public Function NotBlank(ByVal value As String) As Boolean
        Return Not String.IsNullOrEmpty(value)
    End Function
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    '-- Parsers
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function AsString(ByVal value As String, Optional ByVal defaultValue As String = "") As String
        If NotNothing(value) Then
            Return value
        Else
            Return defaultValue
        End If
    End Function
    Public Function AsNumber(ByVal value As String, Optional ByVal defaultValue As Integer = 0) As Integer
        If IsBlank(value) Then Return defaultValue
        Try
            Return Integer.Parse(value)
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    '-- Collections
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Class SortedNamedObjectList(Of T)
        Protected _list As Generic.SortedDictionary(Of String, T)
        Public Sub New()
            _list = New Generic.SortedDictionary(Of String, T)(StringComparer.CurrentCultureIgnoreCase)
        End Sub
        Public Overloads Default Property Item(ByVal name As String) As T
            Get
                name = name.Trim
                'DO NOT CHANGE TO USE CASE INSENSITIVE Like or Mid
                'this will allow items that call this function 
                'to inherit behavior differences 
                'Consider a StringList class that stores and returns
                'multi-valued properties - by calling the base item (this one)
                'to get the current value, append the new value, then set the new value.
                If _list.ContainsKey(name) Then
                    Return _list(name)
                Else
                    Return Nothing
                End If
            End Get
            Set(ByVal value As T)
                name = name.Trim
                If IsNothing(value) Then
                    If _list.ContainsKey(name) Then _list.Remove(name)
                Else
                    _list(name) = value
                End If
            End Set
        End Property
        Public ReadOnly Property Names() As String()
            Get
                Dim _array(_list.Count - 1) As String
                _list.Keys.CopyTo(_array, 0)
                Return _array
            End Get
        End Property
        Public ReadOnly Property Count() As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Sub Clear()
            _list.Clear()
        End Sub
    End Class
    Public Class List
        Inherits SortedNamedObjectList(Of String)
        Default Public Overloads Property Item(ByVal name As String) As String
            Get
                name = name.Trim
                'DO NOT CHANGE TO USE CASE INSENSITIVE Like or Mid
                'this will allow items that call this function 
                'to inherit behavior differences 
                'Consider a StringList class that stores and returns
                'multi-valued properties - by calling the base item (this one)
                'to get the current value, append the new value, then set the new value.
                If _list.ContainsKey(name) Then
                    Return _list(name)
                Else
                    Return String.Empty
                End If
            End Get
            Set(ByVal value As String)
                name = name.Trim
                If IsBlank(value) Then
                    If _list.ContainsKey(name) Then _list.Remove(name)
                Else
                    _list(name) = value.Trim
                End If
            End Set
        End Property
        Public Function AsXml() As String
            Dim Xml As New Xml.XmlWriter
            Xml.Tag(Me)
            Return Xml.ToString
        End Function
    End Class
    Public Class ListOfLists
        Inherits SortedNamedObjectList(Of List)
        Default Public Overloads Property Item(ByVal name As String) As List
            Get
                Return MyBase.Item(name.Trim)
            End Get
            Set(ByVal value As List)
                If NotNothing(value) AndAlso value.Count = 0 Then value = Nothing
                MyBase.Item(name.Trim) = value
            End Set
        End Property
        Public Function AsXml() As String
            Dim Xml As New Xml.XmlWriter
            Xml.Tag(Me)
            Return Xml.ToString
        End Function
    End Class
End Module
