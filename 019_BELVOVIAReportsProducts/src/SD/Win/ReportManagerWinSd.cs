using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.SD.Win
{
    /// <summary>
    /// Report manager for the Sd data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinSd : ReportManagerWin, IReportManagerWinSd
    {
        public ReportManagerWinSd() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinSd CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
