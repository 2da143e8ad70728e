using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.FIL.Web
{
    /// <summary>
    /// Web report manager for the Fil data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerFil : ReportManager, IReportManagerFil
    {
        public ReportManagerFil() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerFil CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
