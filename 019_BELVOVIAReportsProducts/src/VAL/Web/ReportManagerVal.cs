using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.VAL.Web
{
    /// <summary>
    /// Web report manager for the Val data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerVal : ReportManager, IReportManagerVal
    {
        public ReportManagerVal() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerVal CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
