using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.GIT.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerGit, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinGit : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinGit CreateReport();
    }
}
