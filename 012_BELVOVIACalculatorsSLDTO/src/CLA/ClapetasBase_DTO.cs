/*
 * Common base for the CLA types, holding flow values, int acoustic data and pricing text. Strings
 * are null until assigned, through null!.
 */
namespace BELVOVIA.Calculators.SLDTO.CLA
{
    public class ClapetasBase_DTO
    {
        //COMMON
        public string TIPO { get; set; } = null!;
        /// <summary>
        /// VK and VSTIRN are doubles, while VZU, LWA and APT are ints.
        /// </summary>
        public double VK { get; set; }
        public double VSTIRN { get; set; }
        public int VZU { get; set; }
        public int LWA { get; set; }
        public int APT { get; set; }
        /// <summary>
        /// The eight str band ints run F63str to F8000str. LWA sits apart above them rather than at
        /// the end of this group.
        /// </summary>
        public int F63str { get; set; }
        public int F125str { get; set; }
        public int F250str { get; set; }
        public int F500str { get; set; }
        public int F1000str { get; set; }
        public int F2000str { get; set; }
        public int F4000str { get; set; }
        public int F8000str { get; set; }
        public double PRECIO { get; set; }
        public string PG { get; set; } = null!;
        public string DLLVERSION { get; set; } = null!;
        public string CODIGO { get; set; } = null!;
        public string TEXTO { get; set; } = null!;
        public string DC_TEXTO { get; set; } = null!;
    }
}
