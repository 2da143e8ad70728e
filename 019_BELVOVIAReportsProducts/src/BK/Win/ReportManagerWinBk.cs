using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.BK.Win
{
    /// <summary>
    /// Report manager for the Bk data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinBk : ReportManagerWin, IReportManagerWinBk
    {
        public ReportManagerWinBk() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinBk CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
