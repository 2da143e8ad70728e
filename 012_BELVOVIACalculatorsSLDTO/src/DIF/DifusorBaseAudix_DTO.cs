/*
 * A flat data record with no logic: strings for codes and texts, integers for sizes and levels,
 * and one double, PRECIO. Every member is an independent auto-property, so until a caller sets
 * them the ints read 0, PRECIO reads 0.0 and the strings read null. DifusorAudix_DTO derives from
 * it, so a change here changes that type too.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.DIF
{
    /// <summary>
    /// Binary serialization stores the compiler-generated backing fields, whose names come from the
    /// property names, so renaming or removing a property breaks the mapping of data written
    /// earlier.
    /// </summary>
    [Serializable]
    public class DifusorBaseAudix_DTO
    {
        public string TIPO { get; set; }
        public string DIFUSOR { get; set; }
        public string VIAS { get; set; }
        public string CODIGO_GRID { get; set; }
        public string AIRE { get; set; }
        public string COMPUERTA { get; set; }
        public int L { get; set; }
        public int H { get; set; }
        public int VZU { get; set; }
        public int VAB { get; set; }
        public int APTZU { get; set; }
        public int APTAB { get; set; }
        public int RW { get; set; }
        public int LWA { get; set; }
        public int LWAZU { get; set; }
        public int LWAAB { get; set; }
        /// <summary>
        /// Four eight-value series run from F63 to F8000, with the suffixes AT, STR, STRZU and
        /// STRAB. Each STR series is followed by its own LWASTR, LWASTRZU or LWASTRAB total, while
        /// LWA, LWAZU and LWAAB sit above. No member derives one of these values from another.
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
        /// PG is an int here, but Filtro_DTO, RejillaBase_DTO and the other records in this set
        /// declare PG as a string, so it cannot be copied between them by plain assignment.
        /// </summary>
        public int PG { get; set; }
        public string DLLVERSION { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string CODIGO_DIFUSOR { get; set; }
        public string TEXTO_DIFUSOR { get; set; }
        public string DC_TEXTO { get; set; }
    }
}
