''' <summary>
''' Splits a source string into tokens on a delimiter and returns them one at a time; SetSource and
''' SetDelimiter both re-split and rewind, so NextToken starts again from the first token.
''' </summary>
Public NotInheritable Class StringTokenizer
  Private source As String
  Private position As Integer
  Private delimiter As String
  Private tokens() As String

  Public Sub New()
    delimiter = StringResolver.ResolveString(704756221)

  End Sub

  Public Sub SetSource(value As String)
    source = value
    SetDelimiter(StringResolver.ResolveString(704756221))
  End Sub

  Public Sub SetDelimiter(value As String)
    delimiter = value
    tokens = Split(source, value)
    position = -1
  End Sub

  Public Function NextToken() As String
    ' After the last token, each call returns an empty string, which looks the same as an empty
    ' token.
    If position < UBound(tokens) Then
      position += 1
      Return tokens(position)
    Else
      Return String.Empty
    End If
  End Function

End Class
