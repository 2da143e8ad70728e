using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.VAL.Win
{
    /// <summary>
    /// Report manager for the Val data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinVal : ReportManagerWin, IReportManagerWinVal
    {
        public ReportManagerWinVal() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinVal CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
