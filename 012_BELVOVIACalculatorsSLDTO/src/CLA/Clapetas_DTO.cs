/*
 * Adds int geometry, an angle, an airflow string, VLECK and options to ClapetasBase_DTO.
 */
namespace BELVOVIA.Calculators.SLDTO.CLA
{
    public class Clapetas_DTO : ClapetasBase_DTO
    {
        //COMMON
        public int NW { get; set; }
        public int H { get; set; }
        public int B { get; set; }
        public int L { get; set; }
        public int ANGULO { get; set; }
        public string AIRE { get; set; } = null!;
        public double VLECK { get; set; }
        /// <summary>
        /// COMPUERTA is an int here but a string in the DIF types.
        /// </summary>
        public int COMPUERTA { get; set; }
        public string OPCIONES { get; set; } = null!;
    }
}
