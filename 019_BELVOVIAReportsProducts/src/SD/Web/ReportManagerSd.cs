using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.SD.Web
{
    /// <summary>
    /// Web report manager for the Sd data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerSd : ReportManager, IReportManagerSd
    {
        public ReportManagerSd() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerSd CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
