using BELVOVIA.Reports.Catalogo.Manager.Dif;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Dif
{
	/// <summary>
	/// Interfaz pública asociada a nuestro administrador de informes
	/// </summary>
	public interface IReportManagerWinDif:IReportManagerWin
	{
		/// <summary>
		/// Crea un nuevo informe
		/// </summary>
		/// <returns></returns>
		ReportManagerWinDif CreateReport();
	}
}
