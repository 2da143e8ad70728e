using BELVOVIA.Reports.Catalogo.Manager.Lw.Cnv;
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Cnv
{
    /// <summary>
    /// Interfaz pública asociada a nuestro administrador de informes
    /// </summary>
    [System.CLSCompliant(false)]
    public interface IReportManagerWinCnv : IReportManagerWin
    {
        /// <summary>
        /// Crea un nuevo informe
        /// </summary>
        /// <returns></returns>
        ReportManagerWinCnv CreateReport();
    }
}
