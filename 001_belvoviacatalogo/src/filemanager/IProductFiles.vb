' Contract for looking up a product's BIM and PDF files.
Namespace filemanager
  Public Interface IProductFiles
    Function GetBIMFile(param As String) As String
    Function GetPDFFile(param As String) As String
  End Interface
End Namespace
