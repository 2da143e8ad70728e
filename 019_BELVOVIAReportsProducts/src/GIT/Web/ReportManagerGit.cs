using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.GIT.Web
{
    /// <summary>
    /// Web report manager for the Git data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerGit : ReportManager, IReportManagerGit
    {
        public ReportManagerGit() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerGit CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
