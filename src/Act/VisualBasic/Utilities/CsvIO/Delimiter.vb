Namespace Act.VisualBasic.Utilities.CsvIO
''' <summary>
''' 区切り文字
''' </summary>
Public Enum Delimiter
  Comma
  Tab
End Enum
End Namespace
