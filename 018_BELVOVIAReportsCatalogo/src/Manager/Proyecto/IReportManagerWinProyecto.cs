using BELVOVIA.Reports.Catalogo.Manager.Proyecto;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Proyecto
{
	/// <summary>
	/// Interfaz pública asociada a nuestro administrador de informes
	/// </summary>
	public interface IReportManagerWinProyecto:IReportManagerWin
	{
		/// <summary>
		/// Crea un nuevo informe
		/// </summary>
		/// <returns></returns>
		ReportManagerWinProyecto CreateReport();
	}
}
