using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.BK.Web
{
    /// <summary>
    /// Each product family has a web contract and a desktop contract with the same shape.
    /// CreateReport returns the concrete family manager, so callers get family-specific members
    /// without casting.
    /// </summary>
    public interface IReportManagerBk : IReportManager
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerBk CreateReport();
    }
}
