using BELVOVIA.Reports.Catalogo.Manager.Lw.Csl;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Csl
{
    /// <summary>
    /// Interfaz pública asociada a nuestro administrador de informes
    /// </summary>
    [System.CLSCompliant(false)]
    public interface IReportManagerWinCsl : IReportManagerWin
    {
        /// <summary>
        /// Crea un nuevo informe
        /// </summary>
        /// <returns></returns>
        ReportManagerWinCsl CreateReport();
    }
}
