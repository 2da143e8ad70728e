using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.CLA.Win
{
    /// <summary>
    /// Report manager for the Cla data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinCla : ReportManagerWin, IReportManagerWinCla
    {
        public ReportManagerWinCla() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinCla CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
