' Writes CSV text to a TextWriter supplied by the caller, and disposing the CsvWriter also
' disposes that writer. WriteField emits raw text, optionally followed by a newline, while
' WriteRecord and WriteRecords emit each CsvRecord in its ToString form plus a line terminator.
Imports System.Diagnostics.CodeAnalysis

Namespace Act.VisualBasic.Utilities.CsvIO
''' <summary>
''' 省略
''' </summary>
Public Class CsvWriter
  Implements IDisposable
  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub New(ByVal writer As IO.TextWriter)
    writer_ = writer
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  <SuppressMessage("Microsoft.Design", "CA1024:UsePropertiesWhereAppropriate")> _
  Public Function getWriter() As IO.TextWriter
    Return writer_
  End Function


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub WriteField(ByVal value As String, Optional ByVal appendNewLine As Boolean = False)
    If value Is Nothing Then
      Throw New ArgumentNullException("value")
    End If

    ' The value is written exactly as given, with no quoting, escaping or delimiter added.
    If appendNewLine Then
      value += Environment.NewLine
    End If

    Writer.Write(value)
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub WriteRecord(ByVal record As CsvRecord)
    If record Is Nothing Then
      Throw New ArgumentNullException("record")
    End If

    ' WriteLine(Object) writes the record's ToString output, so the record's own delimiter and
    ' quoting settings decide the line format.
    Writer.WriteLine(record)
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub WriteRecords(ByVal records As IEnumerable(Of CsvRecord))
    If records Is Nothing Then
      Throw New ArgumentNullException("records")
    End If

    For Each record In records
      WriteRecord(record)
    Next
  End Sub


  ''' <summary>
  ''' 省略
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    ' Calls after the first do nothing; the writer is disposed only on the explicit Dispose path,
    ' not from a finalizer.
    If alreadyDisposed_ Then Return

    If disposing Then
      Writer.Dispose()
    End If

    alreadyDisposed_ = True
  End Sub


  Public ReadOnly Property Writer() As IO.TextWriter
    Get
      Return writer_
    End Get
  End Property


  Private alreadyDisposed_ As Boolean
  Private writer_ As IO.TextWriter
End Class
End Namespace
