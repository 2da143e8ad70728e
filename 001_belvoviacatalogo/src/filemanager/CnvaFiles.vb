Namespace filemanager
  ''' <summary>
  ''' The CNVA files: the BIM export and the data sheet PDF, named after the parameter in the
  ''' program's temporary folder.
  ''' </summary>
  Public Class CnvaFiles
    Implements IProductFiles

    Public Function GetBIMFile(param As String) As String Implements IProductFiles.GetBIMFile
      Return IO.Path.Combine(IO.Path.GetTempPath(), "CNVA_" & param & ".xml")
    End Function

    Public Function GetPDFFile(param As String) As String Implements IProductFiles.GetPDFFile
      Return IO.Path.Combine(IO.Path.GetTempPath(), "CNVA_" & param & ".pdf")
    End Function
  End Class
End Namespace
