namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Cnva
{
    using BELVOVIA.Reports.Win;

    /// <summary>
    /// Clase para reportes Win
    /// </summary>
    [System.CLSCompliant(false)]
    public class ReportManagerWinCnva : ReportManagerWin, IReportManagerWinCnva
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ReportManagerWinCnva()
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
        public ReportManagerWinCnva CreateReport()
        {
            // Returns this instance so the caller keeps the derived type for chaining. The base
            // result is not used.
            base.CreateReport();
            return this;
        }
    }
}
