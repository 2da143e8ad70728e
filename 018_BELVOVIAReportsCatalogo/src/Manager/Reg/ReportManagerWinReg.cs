/*
 * Extends the shared Windows report manager with an empty Config and a CreateReport that returns
 * this typed instance, so calls can chain.
 */
using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Catalogo.Manager.Reg
{
    public class ReportManagerWinReg : ReportManagerWin, IReportManagerWinReg
    {
        public ReportManagerWinReg() { }
        public override void Config()
        {

        }

        public new ReportManagerWinReg CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
