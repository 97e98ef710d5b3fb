Imports DorvaDor.Act.VisualBasic.Utilities.CsvIO

Public Class CsvReaderTests

    ''' <summary>
    ''' Runs the whole text through CsvReader and returns one token array per record, so each test
    ''' compares every row at once.
    ''' </summary>
    Private Shared Function Read(ByVal text As String, ByVal delimiter As Delimiter, ByVal quote As QuotationMark) As String()()
        Using csv As New CsvReader(New StringReader(text), False, delimiter, quote)
            Return csv.ReadAllRecords().Select(Function(r) r.GetAllTokens()).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub DoubleQuotesHoldDelimitersLineBreaksAndDoubledQuotes()
        ' Inside double quotes a comma and a bare LF stay in the field, and each doubled quote
        ' becomes one quote character.
        Dim records = Read("a,""b, c""" & vbCrLf & """say """"hi"""""",""two" & vbLf & "lines""" & vbCrLf, Delimiter.Comma, QuotationMark.Double)

        Assert.Equal({New String() {"a", "b, c"}, New String() {"say ""hi""", "two" & vbLf & "lines"}}, records)
    End Sub

    <Fact>
    Public Sub TabWithoutQuotationKeepsQuotesAsCharacters()
        ' With no quotation mark, the quotes around a stay as text, and the trailing tab yields an
        ' empty last field.
        Dim records = Read("""a""" & vbTab & "b,c" & vbLf & "d" & vbTab, Delimiter.Tab, QuotationMark.None)

        Assert.Equal({New String() {"""a""", "b,c"}, New String() {"d", ""}}, records)
    End Sub

End Class
