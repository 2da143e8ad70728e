namespace BELVOVIA.Reports.Catalogo.DTO.Common
{
	/// <summary>
	/// Items para la lista resultados
	/// </summary>
	public class ListadoBaseAireAguaDTO
	{
	}

}
