using BELVOVIA.Reports.Catalogo.Manager.Sd;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Sd
{
	/// <summary>
	/// Interfaz pública asociada a nuestro administrador de informes
	/// </summary>
	public interface IReportManagerWinSd:IReportManagerWin
	{
		/// <summary>
		/// Crea un nuevo informe
		/// </summary>
		/// <returns></returns>
		ReportManagerWinSd CreateReport();
	}
}
