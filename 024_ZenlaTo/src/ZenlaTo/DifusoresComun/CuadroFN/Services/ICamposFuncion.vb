Namespace ZenlaTo.DifusoresComun.CuadroFN.Services

  Friend Interface ICamposFuncion
    ''' <summary>
    ''' Global is required here because, inside ZenlaTo.ZenlaTo, a plain ZenlaTo resolves to the
    ''' nested namespace.
    ''' </summary>
    Function sacaCuadroFn(id As String, vars As String) As List(Of Global.ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto)
    ReadOnly Property CuadroFn As List(Of Global.ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto)
  End Interface

End Namespace
