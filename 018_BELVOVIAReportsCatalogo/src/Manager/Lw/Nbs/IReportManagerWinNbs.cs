using BELVOVIA.Reports.Catalogo.Manager.Lw.Nbs;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Nbs
{
    /// <summary>
    /// Interfaz pública asociada a nuestro administrador de informes
    /// </summary>
    [System.CLSCompliant(false)]
    public interface IReportManagerWinNbs : IReportManagerWin
    {
        /// <summary>
        /// Crea un nuevo informe
        /// </summary>
        /// <returns></returns>
        ReportManagerWinNbs CreateReport();
    }
}
