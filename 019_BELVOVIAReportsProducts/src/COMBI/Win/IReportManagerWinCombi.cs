using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.COMBI.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerCombi, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinCombi : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinCombi CreateReport();
    }
}
