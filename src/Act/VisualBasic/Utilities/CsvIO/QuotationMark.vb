Namespace Act.VisualBasic.Utilities.CsvIO
''' <summary>
''' 囲み文字
''' </summary>
Public Enum QuotationMark
  None
  [Double]
End Enum
End Namespace
