/*
 * The base record for SVAFF_DTO and SVAFS_DTO, with no logic. It holds type, size and option
 * values, flow and level values, an eight-value F63str–F8000str series, and price, code and text
 * strings. Unset strings read null and numbers read zero.
 */
namespace BELVOVIA.Calculators.SLDTO.Valvulas
{
    public class Valvula_DTO
    {
        public string TIPO { get; set; }
        public int NW { get; set; }
        public double SEPARA { get; set; }
        public string AIRE { get; set; }
        public double VK { get; set; }
        public string OPCIONES { get; set; }
        public int VZU { get; set; }
        /// <summary>
        /// APT is a double here but an int in Filtro_DTO, RejillaBase_DTO, MinoBase_DTO and
        /// SilenciadorBase_DTO, so copying from those widens and copying to them needs an explicit
        /// cast that truncates.
        /// </summary>
        public double APT { get; set; }
        public int LWA { get; set; }
        public int LP10A { get; set; }
        /// <summary>
        /// The series has no total member of its own. LWA and LP10A are stored separately, and
        /// nothing computes them from these eight values.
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
        public string PG { get; set; }
        public string DLLVERSION { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string DC_TEXTO { get; set; }
    }
}
