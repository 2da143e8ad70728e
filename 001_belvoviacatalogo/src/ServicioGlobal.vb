''' <summary>
''' The BIM exchange with the host program that started this one. The host names, on the command
''' line, the file that receives the export (Server), as Program.Main reads it.
''' </summary>
Public Module ServicioGlobal

  ''' <summary>
  ''' Keeps a copy of the export in the folder given (the program's temporary folder), named after
  ''' the product type.
  ''' </summary>
  Public Sub saveBIMtest(tipo As String, datos As String, ruta As String)
    IO.File.WriteAllText(IO.Path.Combine(ruta, tipo & ".bim"), datos)
  End Sub

  ''' <summary>
  ''' Hands the export to the host. In the linear mode the host waits for this one product, so the
  ''' program ends after it.
  ''' </summary>
  Public Sub OutBIM(datos As String, linear As Boolean)
    IO.File.WriteAllText(CStr(Server), datos)
    If linear Then Application.Exit()
  End Sub

End Module
