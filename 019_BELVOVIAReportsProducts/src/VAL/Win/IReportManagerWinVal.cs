using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.VAL.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerVal, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinVal : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinVal CreateReport();
    }
}
