Namespace Act.VisualBasic.Utilities.CsvIO
''' <summary>
''' 省略
''' </summary>
Public Class CsvReader
  Implements IDisposable
  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub New(ByVal reader As IO.TextReader, ByVal hasHeader As Boolean, ByVal delimiter As Delimiter, ByVal quote As QuotationMark)
    reader_ = reader
    hasHeader_ = hasHeader
    delimiter_ = delimiter
    quote_ = quote
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Function ReadAllRecords() As CsvRecord()
    Dim records = New List(Of CsvRecord)
    Dim tokens = New List(Of String)
    Dim field = New Text.StringBuilder
    Dim quoted = False
    Dim lineStarted = False
    Dim separator = New CsvRecord(delimiter_, quote_).DelimiterCharacter
    Dim text = reader_.ReadToEnd()

    Dim index = 0
    Do While index < text.Length
      Dim c = text(index)
      If quoted Then
        ' Inside quotes the delimiter and line breaks are data, and "" stands for one quote.
        If c <> DoubleQuote Then
          field.Append(c)
        ElseIf index + 1 < text.Length AndAlso text(index + 1) = DoubleQuote Then
          field.Append(c)
          index += 1
        Else
          quoted = False
        End If
      ElseIf c = DoubleQuote AndAlso quote_ = QuotationMark.Double AndAlso field.Length = 0 Then
        quoted = True
        lineStarted = True
      ElseIf c = separator Then
        tokens.Add(field.ToString())
        field.Clear()
        lineStarted = True
      ElseIf c = ControlChars.Cr OrElse c = ControlChars.Lf Then
        If c = ControlChars.Cr AndAlso index + 1 < text.Length AndAlso text(index + 1) = ControlChars.Lf Then
          index += 1
        End If
        tokens.Add(field.ToString())
        records.Add(New CsvRecord(delimiter_, quote_, tokens))
        tokens.Clear()
        field.Clear()
        lineStarted = False
      Else
        field.Append(c)
        lineStarted = True
      End If
      index += 1
    Loop
    ' The last line may end without a line break; a break at the very end makes no record.
    If lineStarted Then
      tokens.Add(field.ToString())
      records.Add(New CsvRecord(delimiter_, quote_, tokens))
    End If

    If hasHeader_ AndAlso records.Count > 0 Then
      records.RemoveAt(0)
    End If
    Return records.ToArray()
  End Function


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    ' Repeated calls do nothing. Disposing also disposes the TextReader passed to the constructor.
    If alreadyDisposed_ Then Return

    If disposing Then
      reader_.Dispose()
    End If

    alreadyDisposed_ = True
  End Sub


  Private alreadyDisposed_ As Boolean
  Private ReadOnly reader_ As IO.TextReader
  Private ReadOnly hasHeader_ As Boolean
  Private ReadOnly delimiter_ As Delimiter
  Private ReadOnly quote_ As QuotationMark
  Private Shared ReadOnly DoubleQuote As Char = """"c
End Class
End Namespace
