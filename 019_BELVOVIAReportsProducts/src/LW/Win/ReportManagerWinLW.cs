using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.LW.Win
{
    /// <summary>
    /// Report manager for the LW data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinLW : ReportManagerWin, IReportManagerWinLW
    {
        public ReportManagerWinLW() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinLW CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
