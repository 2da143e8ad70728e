/*
 * A serializable record of settable values with no logic, holding codes and texts for the FILTRO,
 * CAJA and DIFUSOR parts next to integer flow and level values, a double PRECIO and a string PG.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.FIL
{
    [Serializable]
    public class Filtro_DTO
    {
        public string TIPO { get; set; }
        public string FILTRO { get; set; }
        public string NW { get; set; }
        public string AIRE { get; set; }
        public int VZU { get; set; }
        public int APT { get; set; }
        public int APTDIFUSOR { get; set; }
        /// <summary>
        /// APTTOTAL is stored as given; the class does not compute it from APT and APTDIFUSOR, so
        /// the three can disagree if a caller sets them separately.
        /// </summary>
        public int APTTOTAL { get; set; }
        public int LWADIFUSOR { get; set; }

        public double PRECIO { get; set; }
        public string PG { get; set; }
        public string DLLVERSION { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string CODIGO_FILTRO { get; set; }
        public string TEXTO_FILTRO { get; set; }
        public string CODIGO_CAJA { get; set; }
        public string TEXTO_CAJA { get; set; }
        public string CODIGO_DIFUSOR { get; set; }
        public string TEXTO_DIFUSOR { get; set; }
    }
}
