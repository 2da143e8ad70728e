/*
 * A base record for MAKS_DTO, MWSK_DTO and RS_DTO with no logic. Most members are integer
 * eight-value series from F63 to F8000, one series for each of the suffixes none, RI, str, RC1, PO
 * and POa, each followed by its own summary values. Around them sit size, flow, weight and price
 * members and string codes and texts. Nothing keeps any summary consistent with its series.
 */
namespace BELVOVIA.Calculators.SLDTO.SD
{
    /// <summary>
    /// There is no [Serializable] mark here or on the three subclasses, so binary serialization
    /// will not accept them.
    /// </summary>
    public class SilenciadorBase_DTO
    {
        public string TIPO { get; set; }
        public int TAMCELDA { get; set; }
        public int LONGITUD { get; set; }
        public int APT { get; set; }
        public int LWA { get; set; }
        /// <summary>
        /// VC and VS are the only double-typed values besides PRECIO; all the level and size values
        /// are ints.
        /// </summary>
        public double VC { get; set; }
        public double VS { get; set; }
        public double PRECIO { get; set; }
        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        /// <summary>
        /// After the RI series come three single values, DbRI, DbaRI and PoRI, with mixed-case
        /// names that differ from the DBstr and DBAstr pattern used below.
        /// </summary>
        public int F63RI { get; set; }
        public int F125RI { get; set; }
        public int F250RI { get; set; }
        public int F500RI { get; set; }
        public int F1000RI { get; set; }
        public int F2000RI { get; set; }
        public int F4000RI { get; set; }
        public int F8000RI { get; set; }
        public int DbRI { get; set; }
        public int DbaRI { get; set; }
        public int PoRI { get; set; }
        public int F63str { get; set; }
        public int F125str { get; set; }
        public int F250str { get; set; }
        public int F500str { get; set; }
        public int F1000str { get; set; }
        public int F2000str { get; set; }
        public int F4000str { get; set; }
        public int F8000str { get; set; }
        public int DBstr { get; set; }
        public int DBAstr { get; set; }
        public int F63RC1 { get; set; }
        public int F125RC1 { get; set; }
        public int F250RC1 { get; set; }
        public int F500RC1 { get; set; }
        public int F1000RC1 { get; set; }
        public int F2000RC1 { get; set; }
        public int F4000RC1 { get; set; }
        public int F8000RC1 { get; set; }
        public int DBrc1 { get; set; }
        public int DBArc1 { get; set; }
        public int F63PO { get; set; }
        public int F125PO { get; set; }
        public int F250PO { get; set; }
        public int F500PO { get; set; }
        public int F1000PO { get; set; }
        public int F2000PO { get; set; }
        public int F4000PO { get; set; }
        public int F8000PO { get; set; }
        public int DBpo { get; set; }
        public int DBApo { get; set; }
        /// <summary>
        /// The POa series has no DB or DBA companion, unlike the str, RC1 and PO series above it.
        /// </summary>
        public int F63POa { get; set; }
        public int F125POa { get; set; }
        public int F250POa { get; set; }
        public int F500POa { get; set; }
        public int F1000POa { get; set; }
        public int F2000POa { get; set; }
        public int F4000POa { get; set; }
        public int F8000POa { get; set; }
        public int VZU { get; set; }
        public int DBA { get; set; }
        public int PESO { get; set; }
        public string PG { get; set; }
        public string ORIGEN { get; set; }
        public string MATERIAL { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string DC_TEXTO { get; set; }
        public string DLLVERSION { get; set; }
    }
}
