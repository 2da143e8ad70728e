namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Aqs
{
    using BELVOVIA.Reports.Win;

    /// <summary>
    /// Clase para reportes Win
    /// </summary>
    [System.CLSCompliant(false)]
    public class ReportManagerWinAqs : ReportManagerWin, IReportManagerWinAqs
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ReportManagerWinAqs()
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
        public ReportManagerWinAqs CreateReport()
        {
            // Returns this instance so the caller keeps the derived type for chaining. The base
            // result is not used.
            base.CreateReport();
            return this;
        }
    }
}
