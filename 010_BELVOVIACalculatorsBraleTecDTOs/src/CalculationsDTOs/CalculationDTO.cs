/*
 * Abstract base that holds the Type code, which the derived DTOs slice by fixed character
 * positions, and an integer AirFlow.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public abstract class CalculationDTO
    {
        /// <summary>
        /// The derived Substring-based properties throw if Type is null or too short for the slice
        /// they read.
        /// </summary>
        public string Type { get; set; }

        public int AirFlow { get; set; }
    }
}
