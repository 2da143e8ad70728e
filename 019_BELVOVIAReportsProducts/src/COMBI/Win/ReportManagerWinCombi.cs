using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.COMBI.Win
{
    /// <summary>
    /// Report manager for the Combi data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinCombi : ReportManagerWin, IReportManagerWinCombi
    {
        public ReportManagerWinCombi() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinCombi CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
