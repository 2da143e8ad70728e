using BELVOVIA.Reports.Catalogo.Manager.Comp;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Comp
{
	/// <summary>
	/// Interfaz pública asociada a nuestro administrador de informes
	/// </summary>
	public interface IReportManagerWinComp:IReportManagerWin
	{
		/// <summary>
		/// Crea un nuevo informe
		/// </summary>
		/// <returns></returns>
		ReportManagerWinComp CreateReport();
	}
}
