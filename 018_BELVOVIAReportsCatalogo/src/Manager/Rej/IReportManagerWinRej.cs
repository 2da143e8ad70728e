using BELVOVIA.Reports.Catalogo.Manager.Rej;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Rej
{
	/// <summary>
	/// Interfaz pública asociada a nuestro administrador de informes
	/// </summary>
	public interface IReportManagerWinRej:IReportManagerWin
	{
		/// <summary>
		/// Crea un nuevo informe
		/// </summary>
		/// <returns></returns>
		ReportManagerWinRej CreateReport();
	}
}
