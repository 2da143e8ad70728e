using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.COMBI.Web
{
    /// <summary>
    /// CreateReport returns the concrete web manager for this family, not the base IReportManager.
    /// </summary>
    public interface IReportManagerCombi : IReportManager
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerCombi CreateReport();
    }
}
