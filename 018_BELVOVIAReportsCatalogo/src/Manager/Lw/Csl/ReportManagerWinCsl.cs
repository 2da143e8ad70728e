namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Csl
{
    using BELVOVIA.Reports.Win;

    /// <summary>
    /// Clase para reportes Win
    /// </summary>
    [System.CLSCompliant(false)]
    public class ReportManagerWinCsl : ReportManagerWin, IReportManagerWinCsl
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ReportManagerWinCsl()
            : base()
        {

        }

        /// <summary>
        /// Config abastracta
        /// </summary>
        public override void Config()
        {

        }

        /// <summary>
        /// Crea reporte
        /// </summary>
        public ReportManagerWinCsl CreateReport()
        {
            // Returns this instance so the caller keeps the derived type for chaining. The base
            // result is not used.
            base.CreateReport();
            return this;
        }
    }
}
