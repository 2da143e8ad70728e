namespace BELVOVIA.Reports.Catalogo.Manager.Lw.Cnv
{
    using BELVOVIA.Reports.Win;

    /// <summary>
    /// Clase para reportes Win
    /// </summary>
    [System.CLSCompliant(false)]
    public class ReportManagerWinCnv : ReportManagerWin, IReportManagerWinCnv
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ReportManagerWinCnv()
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
        public ReportManagerWinCnv CreateReport()
        {
            // Returns this instance so the caller keeps the derived type for chaining. The base
            // result is not used.
            base.CreateReport();
            return this;
        }
    }
}
