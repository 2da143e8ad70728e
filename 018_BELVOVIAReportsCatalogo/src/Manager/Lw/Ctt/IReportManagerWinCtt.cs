using BELVOVIA.Reports.Catalogo.Manager.Lw.Ctt;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Ctt
{
    /// <summary>
    /// Interfaz pública asociada a nuestro administrador de informes
    /// </summary>
    [System.CLSCompliant(false)]
    public interface IReportManagerWinCtt : IReportManagerWin
    {
        /// <summary>
        /// Crea un nuevo informe
        /// </summary>
        /// <returns></returns>
        ReportManagerWinCtt CreateReport();
    }
}
