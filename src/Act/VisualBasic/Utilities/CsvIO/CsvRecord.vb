' Holds one CSV row as an ordered list of string fields and renders it as a delimited line. The
' constructor stores the delimiter and quoting style, then passes any initial tokens through Add,
' so those fields are never null. The indexer, Add, Insert, RemoveAt and Clear edit that list, and
' ToString joins the fields, doubling embedded double quotes and wrapping each field according to
' QuotationMark. GetAllTokens hands out the fields as a new array.
Imports CsvRecordCollection = System.Collections.Generic.List(Of String)
Imports System.Diagnostics.CodeAnalysis

Namespace Act.VisualBasic.Utilities.CsvIO
''' <summary>
''' 省略
''' </summary>
Public Class CsvRecord
  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub New(Optional ByVal delimiter As Delimiter = Delimiter.Comma, Optional ByVal quote As QuotationMark = QuotationMark.Double, Optional ByVal tokens As IEnumerable(Of String) = Nothing)
    tokens_ = New CsvRecordCollection

    Me.Delimiter = delimiter
    Me.QuotationMark = quote

    ' Passing Nothing gives an empty record; otherwise each token goes through Add, so a null
    ' entry becomes an empty string.
    If tokens Is Nothing Then Return

    For Each token In tokens
      Add(token)
    Next
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public ReadOnly Property Count() As Integer
    Get
      Return tokens_.Count
    End Get
  End Property


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Property Delimiter() As Delimiter


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public ReadOnly Property DelimiterCharacter() As Char
    Get
      ' Any Delimiter value other than Comma or Tab falls through to the null character, which
      ' ToString then places between fields.
      Dim result = ControlChars.NullChar

      Select Case [Delimiter]
        Case Delimiter.Comma : result = ","c
        Case Delimiter.Tab : result = ControlChars.Tab
      End Select

      Return result
    End Get
  End Property


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Property QuotationMark() As QuotationMark


  ''' <summary>
  ''' 省略
  ''' </summary>
  Default Public Property Item(ByVal index As Integer) As String
    Get
      Dim result As String = Nothing
      ' Out-of-range indexes never throw: the getter returns Nothing and the setter ignores the
      ' assignment. The setter stores the value as given, so Nothing can be written here even
      ' though Add and Insert replace it with an empty string.
      If 0 <= index AndAlso index < Count Then
        result = tokens_(index)
      End If
      Return result
    End Get
    Set(ByVal value As String)
      If 0 <= index AndAlso index < Count Then
        tokens_(index) = value
      End If
    End Set
  End Property


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub Add(ByVal value As String)
    If value Is Nothing Then
      value = String.Empty
    End If
    tokens_.Add(value)
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub RemoveAt(ByVal index As Integer)
    If index < 0 OrElse index >= Count Then
      Throw New ArgumentOutOfRangeException("index")
    End If
    tokens_.RemoveAt(index)
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub Clear()
    tokens_.Clear()
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub Insert(ByVal index As Integer, ByVal value As String)
    ' The index must name an existing field, so a record with zero fields rejects every insert;
    ' appending goes through Add.
    If index < 0 OrElse index >= Count Then
      Throw New ArgumentOutOfRangeException("index")
    End If

    If value Is Nothing Then
      value = String.Empty
    End If
    tokens_.Insert(index, value)
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  <SuppressMessage( _
    "Microsoft.Security", _
    "CA2104:DoNotDeclareReadOnlyMutableReferenceTypes", _
    Justification:="Static readonly character never changed.")> _
  Public Overrides Function ToString() As String
    ' An empty record yields an empty string rather than a lone delimiter.
    If Count = 0 Then Return String.Empty

    Dim builder = New Text.StringBuilder

    ' Example: fields a and b"c with Comma and a quoting mode give "a","b""c", and the trailing
    ' delimiter is then cut off; with QuotationMark.None the result is a,b""c.
    For Each token In tokens_
      Dim s = AddEscapeDoubleQuote(token)
      builder.Append(EnclosedWithinQuotes(s, QuotationMark))
      builder.Append(DelimiterCharacter)
    Next
    builder.Remove(builder.Length - 1, 1)

    Return builder.ToString()
  End Function


  ''' <summary>
  ''' 省略
  ''' </summary>
  <SuppressMessage("Microsoft.Performance", "CA1819:PropertiesShouldNotReturnArrays")> _
  Public Function GetAllTokens() As String()
    ' Callers get Nothing, not an empty array, when the record has no fields.
    If Count = 0 Then Return Nothing
    Return tokens_.ToArray()
  End Function


  Private Shared Function EnclosedWithinQuotes(ByVal value As String, ByVal quotationMark As QuotationMark) As String
    If value Is Nothing Then
      Throw New ArgumentNullException("value")
    End If

    ' Any mode other than None wraps the field in double quotes.
    If quotationMark = QuotationMark.None Then
      Return value
    End If
    Return DoubleQuote & value & DoubleQuote
  End Function


  Private Shared Function AddEscapeDoubleQuote(ByVal value As String) As String
    If value Is Nothing Then
      Throw New ArgumentNullException("value")
    End If

    Return value.Replace("""", """""")
  End Function


  Private ReadOnly tokens_ As CsvRecordCollection
  Private Shared ReadOnly DoubleQuote As Char = """"c
End Class
End Namespace
