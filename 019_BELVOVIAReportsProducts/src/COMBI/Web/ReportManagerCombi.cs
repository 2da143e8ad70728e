using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.COMBI.Web
{
    /// <summary>
    /// Web report manager for the Combi data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerCombi : ReportManager, IReportManagerCombi
    {
        public ReportManagerCombi() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerCombi CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
