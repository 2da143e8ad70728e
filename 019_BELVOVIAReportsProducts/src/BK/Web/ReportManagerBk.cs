using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.BK.Web
{
    /// <summary>
    /// Web report manager for the Bk data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerBk : ReportManager, IReportManagerBk
    {
        public ReportManagerBk() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerBk CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
