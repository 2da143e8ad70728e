namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Nbs
{
    using BELVOVIA.Reports.Win;

    /// <summary>
    /// Clase para reportes Win
    /// </summary>
    [System.CLSCompliant(false)]
    public class ReportManagerWinNbs : ReportManagerWin, IReportManagerWinNbs
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ReportManagerWinNbs()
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
        public ReportManagerWinNbs CreateReport()
        {
            // Returns this instance so the caller keeps the derived type for chaining. The base
            // result is not used.
            base.CreateReport();
            return this;
        }
    }
}
