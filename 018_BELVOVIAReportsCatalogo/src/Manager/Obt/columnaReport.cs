/*
 * Holds one column spec entry: target name, source name, optional extra text.
 */
namespace BELVOVIA.Reports.Catalogo.Manager.Obt
{
    public class columnaReport
    {
        public string campo1 { get; set; }
        public string campo2 { get; set; }

        public string campo3 { get; set; }
    }
}
