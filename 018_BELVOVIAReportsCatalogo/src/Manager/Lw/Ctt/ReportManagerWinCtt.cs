namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Ctt
{
    using BELVOVIA.Reports.Win;

    /// <summary>
    /// Clase para reportes Win
    /// </summary>
    [System.CLSCompliant(false)]
    public class ReportManagerWinCtt : ReportManagerWin, IReportManagerWinCtt
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ReportManagerWinCtt()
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
        public ReportManagerWinCtt CreateReport()
        {
            // Returns this instance so the caller keeps the derived type for chaining. The base
            // result is not used.
            base.CreateReport();
            return this;
        }
    }
}
