using BELVOVIA.Reports.Catalogo.Manager.Lw.Aqs;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Aqs
{
    /// <summary>
    /// Interfaz pública asociada a nuestro administrador de informes
    /// </summary>
    [System.CLSCompliant(false)]
    public interface IReportManagerWinAqs : IReportManagerWin
    {
        /// <summary>
        /// Crea un nuevo informe
        /// </summary>
        /// <returns></returns>
        ReportManagerWinAqs CreateReport();
    }
}
