/*
 * Holds the parameters and results of one calculation as auto-properties with no logic. The result
 * side is grouped into int acoustic bands: an AT group of eight bands, and STR, STRZU and STRAB
 * groups of eight bands each followed by an LWA property. The ZU and AB suffixes also split
 * VZU/VAB, APTZU/APTAB and LWAZU/LWAAB into matching pairs.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.Audix
{
    /// <summary>
    /// The attribute must be repeated on any subclass that has to serialize, because it is not
    /// inherited.
    /// </summary>
    [Serializable]
    public class Audix_DTO
    {
        //PARAMETROS CALCULO
        public string TIPO { get; set; } = null!;

        /// <summary>
        /// These input strings are non-nullable in type but null until assigned.
        /// </summary>
        public string DIFUSOR { get; set; } = null!;
        public string VIAS { get; set; } = null!;
        public string CODIGO_GRID { get; set; } = null!;
        public string AIRE { get; set; } = null!;
        public string COMPUERTA { get; set; } = null!;
        /// <summary>
        /// L and H are int and Vstutzen is a double, so only Vstutzen can hold a fraction.
        /// </summary>
        public int L { get; set; }
        public int H { get; set; }
        public double Vstutzen { get; set; }

        //RESULTADO
        public int VZU { get; set; }

        /// <summary>
        /// With VZU above, every result before PRECIO is an int, so any fractional value is lost
        /// before it reaches these properties.
        /// </summary>
        public int VAB { get; set; }
        public int APTZU { get; set; }
        public int APTAB { get; set; }
        public int RW { get; set; }
        public int LWA { get; set; }
        public int LWAZU { get; set; }
        public int LWAAB { get; set; }
        /// <summary>
        /// The AT group has no LWA member of its own, unlike the three STR groups that follow.
        /// </summary>
        public int F63AT { get; set; }
        public int F125AT { get; set; }
        public int F250AT { get; set; }
        public int F500AT { get; set; }
        public int F1000AT { get; set; }
        public int F2000AT { get; set; }
        public int F4000AT { get; set; }
        public int F8000AT { get; set; }
        public int F63STR { get; set; }
        public int F125STR { get; set; }
        public int F250STR { get; set; }
        public int F500STR { get; set; }
        public int F1000STR { get; set; }
        public int F2000STR { get; set; }
        public int F4000STR { get; set; }
        public int F8000STR { get; set; }
        public int LWASTR { get; set; }
        public int F63STRZU { get; set; }
        public int F125STRZU { get; set; }
        public int F250STRZU { get; set; }
        public int F500STRZU { get; set; }
        public int F1000STRZU { get; set; }
        public int F2000STRZU { get; set; }
        public int F4000STRZU { get; set; }
        public int F8000STRZU { get; set; }
        public int LWASTRZU { get; set; }
        public int F63STRAB { get; set; }
        public int F125STRAB { get; set; }
        public int F250STRAB { get; set; }
        public int F500STRAB { get; set; }
        public int F1000STRAB { get; set; }
        public int F2000STRAB { get; set; }
        public int F4000STRAB { get; set; }
        public int F8000STRAB { get; set; }
        public int LWASTRAB { get; set; }
        public double PRECIO { get; set; }
        /// <summary>
        /// PG is an int in this type, whereas most sibling types declare PG as a string.
        /// </summary>
        public int PG { get; set; }
        public string DLLVERSION { get; set; } = null!;
        public string CODIGO { get; set; } = null!;
        public string TEXTO { get; set; } = null!;
        public string CODIGO_DIFUSOR { get; set; } = null!;
        public string TEXTO_DIFUSOR { get; set; } = null!;
        public string DC_TEXTO { get; set; } = null!;
    }
}
