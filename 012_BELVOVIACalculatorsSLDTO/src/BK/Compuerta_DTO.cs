/*
 * Base shape for the BK family, holding model and text strings, int dimensions, airflow and
 * pressure values, and two int acoustic groups. Derived types add their own fields, and several
 * redeclare the ab group.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class Compuerta_DTO
    {
        public string MODELO { get; set; } = null!;
        public string CODIGO { get; set; } = null!;
        public string TEXTO { get; set; } = null!;
        /// <summary>
        /// NW, B, H and L are whole-number ints, while AREA below is a double.
        /// </summary>
        public int NW { get; set; }
        public int B { get; set; }
        public int H { get; set; }
        public int L { get; set; }
        public double AREA { get; set; }
        public int PESO { get; set; }
        public string ASG { get; set; } = null!;
        public string EJECUTA { get; set; } = null!;
        public string ACTUADOR { get; set; } = null!;
        public int VZU { get; set; }
        public double VS { get; set; }
        public int AP { get; set; }
        /// <summary>
        /// The str group lists LWAstr first, then eight bands from F63str to F8000str. The ab group
        /// uses the same order.
        /// </summary>
        public int LWAstr { get; set; }
        public int F63str { get; set; }
        public int F125str { get; set; }
        public int F250str { get; set; }
        public int F500str { get; set; }
        public int F1000str { get; set; }
        public int F2000str { get; set; }
        public int F4000str { get; set; }
        public int F8000str { get; set; }
        /// <summary>
        /// Several derived classes redeclare these names and so hide them. Values set here are not
        /// visible through those derived properties.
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
        public string DLLVERSION { get; set; } = null!;
    }
}
