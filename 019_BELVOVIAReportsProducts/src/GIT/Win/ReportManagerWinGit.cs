using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.GIT.Win
{
    /// <summary>
    /// Report manager for the Git data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinGit : ReportManagerWin, IReportManagerWinGit
    {
        public ReportManagerWinGit() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinGit CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
