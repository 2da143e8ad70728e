using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.LW.Web
{
    /// <summary>
    /// Web report manager for the LW data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerLW : ReportManager, IReportManagerLW
    {
        public ReportManagerLW() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerLW CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
