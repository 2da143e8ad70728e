' Root element dataroot; each tbl_Clapetas_Ruido_DrGarvetra child becomes one CoeDrGarvetraDTO in
' CoesDrGarvetraList.
Namespace Clapetas.Ruidos.DTOs
    <System.Xml.Serialization.XmlRootAttribute("dataroot")>
    Public Class CoesDrGarvetraDTO(Of T As CoeDrGarvetraDTO)
        <System.Xml.Serialization.XmlElementAttribute("tbl_Clapetas_Ruido_DrGarvetra", GetType(CoeDrGarvetraDTO))>
        Public Property CoesDrGarvetraList() As List(Of CoeDrGarvetraDTO)
    End Class

End Namespace
