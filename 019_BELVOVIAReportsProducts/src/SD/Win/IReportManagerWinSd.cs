using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.SD.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerSd, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinSd : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinSd CreateReport();
    }
}
