/*
 * Names three assemblies with explicit values 0, 1 and 2.
 */
namespace BELVOVIA.Reports.Enums
{
    public enum eAssembly
    {
        ReportingWebV001 =  0,
        ReportingWebV002 =  1,
        ReportingCatalogoV001 = 2
    }
}
