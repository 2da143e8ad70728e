/*
 * Extends Compuerta_DTO with an int D, a description string, LIBRE, and option strings that start
 * null. It also redeclares the inherited LWAab/F…ab group.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class BSKRPR_DTO : Compuerta_DTO
    {
        /// <summary>
        /// D is an int here but a string in BK_DTO. Both derive from Compuerta_DTO, so moving D
        /// between the two types needs a conversion.
        /// </summary>
        public int D { get; set; }
        public string DC_TEXTO { get; set; } = null!;
        public double LIBRE { get; set; }
        /// <summary>
        /// This group hides the same-named Compuerta_DTO members. A base-typed reference reads the
        /// base copies, not these.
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
        public string TIPO { get; set; } = null!;
        public string EJECUCION { get; set; } = null!;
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
