/*
 * Extends Compuerta_DTO with a double LIBRE and a set of option strings that start null through
 * null!. It also redeclares the inherited LWAab and F63ab through F8000ab.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class BKAEN_DTO : Compuerta_DTO
    {
        public double LIBRE { get; set; }

        /// <summary>
        /// These properties share names with Compuerta_DTO members and so hide them. A reference
        /// typed as Compuerta_DTO reads and writes the base properties, which are separate storage
        /// from these. Values set through one type are not seen through the other.
        /// </summary>
        public int LWAab { get; set; }
        public int F63ab { get; set; }
        public int F125ab { get; set; }
        public int F250ab { get; set; }
        public int F500ab { get; set; }
        public int F1000ab { get; set; }
        public int F2000ab { get; set; }
        public int F4000ab { get; set; }
        public int F8000ab { get; set; }
        public string MATERIAL { get; set; } = null!;
        public string BARNIZ { get; set; } = null!;
        public string CLAPETA { get; set; } = null!;
        public string TEMPERATURADISPARO { get; set; } = null!;
        public string ACTUADORES { get; set; } = null!;
        public string ACCESORIOS { get; set; } = null!;
        public string MARCOADICIONAL { get; set; } = null!;
        public string MODULOCAMPO { get; set; } = null!;
    }
}
