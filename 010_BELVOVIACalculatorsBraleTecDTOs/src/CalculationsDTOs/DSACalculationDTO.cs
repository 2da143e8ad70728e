/*
 * Takes a six-character Model from Type and parses L as an integer from the five characters at
 * index 7; DS is set directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DSACalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 6);

        /// <summary>
        /// int.Parse throws a FormatException unless these five characters form an integer.
        /// </summary>
        public int L => int.Parse(Type.Substring(7, 5));

        public string DS { get; set; }
    }
}
