/*
 * A base record of settable values for Rejilla_DTO, with no logic. It holds doubles for VK, the
 * X/Y pair and the velocity and ratio values, ints for VZU, LWA and APT, an eight-value
 * F63str–F8000str series, and strings for codes and texts. Unset strings read null and numbers
 * read zero.
 */
namespace BELVOVIA.Calculators.SLDTO.GIT
{
    /// <summary>
    /// This class has no [Serializable] mark, unlike DifusorBaseAudix_DTO, Filtro_DTO and
    /// ReguladorBase_DTO, so it and its subclass cannot go through binary serialization as they
    /// stand.
    /// </summary>
    public class RejillaBase_DTO
    {
        public string TIPO { get; set; }
        /// <summary>
        /// Rejilla_DTO declares its own VK, which hides this one. Code holding a RejillaBase_DTO
        /// reference reads and writes this slot, not the subclass's.
        /// </summary>
        public double VK { get; set; }
        public double VSTIRN { get; set; }
        public int VZU { get; set; }
        public int LWA { get; set; }
        public int APT { get; set; }
        public double X { get; set; }
        public double Y { get; set; }
        public double VMAX { get; set; }
        public double VMIT { get; set; }
        public double VMAXS { get; set; }
        public double VMAXM { get; set; }
        public double ATOH { get; set; }
        public double ATOK { get; set; }
        public double XKR { get; set; }
        public double YH { get; set; }
        public double I { get; set; }
        public double TV { get; set; }
        public int F63str { get; set; }
        public int F125str { get; set; }
        public int F250str { get; set; }
        public int F500str { get; set; }
        public int F1000str { get; set; }
        public int F2000str { get; set; }
        public int F4000str { get; set; }
        public int F8000str { get; set; }
        public double PRECIO { get; set; }
        public string PG { get; set; }
        public string DLLVERSION { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string DC_TEXTO { get; set; }
        public string AK_CODIGO { get; set; }
        public string AK_TEXTO { get; set; }



    }
}
