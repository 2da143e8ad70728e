using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.FIL.Win
{
    /// <summary>
    /// Report manager for the Fil data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinFil : ReportManagerWin, IReportManagerWinFil
    {
        public ReportManagerWinFil() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinFil CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
