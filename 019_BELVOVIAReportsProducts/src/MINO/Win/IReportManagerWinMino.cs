using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.MINO.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerMino, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinMino : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinMino CreateReport();
    }
}
