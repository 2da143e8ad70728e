/*
 * A base record for the three Mino subclasses, with no logic. It holds TIPO, NW and VENA, integer
 * flow and level values, double position, velocity and ratio values, and the usual PRECIO, PG,
 * version, code and text members.
 */
namespace BELVOVIA.Calculators.SLDTO.MINO
{
    public class MinoBase_DTO
    {
        public string TIPO { get; set; }
        public int NW { get; set; }
        public string VENA { get; set; }
        public int VZU { get; set; }
        public int LWA { get; set; }
        public int APT { get; set; }
        public double X { get; set; }
        public double Y { get; set; }
        public double VMAX { get; set; }
        public double VMIT { get; set; }
        public double ATH { get; set; }
        public double XKR { get; set; }
        public double ATK { get; set; }
        public double YH { get; set; }
        public double I { get; set; }
        public double TV { get; set; }
        public double PRECIO { get; set; }
        public string PG { get; set; }
        public string DLLVERSION { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
    }
}
