/*
 * Adds a string D and a double LIBRE to Compuerta_DTO, and redeclares the LWAab/F…ab group.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class BK_DTO : Compuerta_DTO
    {
        public string D { get; set; } = null!;
        public double LIBRE { get; set; }
        /// <summary>
        /// These hide the same-named Compuerta_DTO properties. Access through a base-typed
        /// reference uses different storage.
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
    }
}
