/*
 * A standalone record of an Id, a Descripcion and eight integers from F63 to F8000, named like the
 * F-series in SilenciadorBase_DTO but not linked to it by type.
 */
namespace BELVOVIA.Calculators.SLDTO.SD
{
    public class Lwa_DTO
    {
        public string Id { get; set; }
        public string Descripcion { get; set; }
        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
    }
}
