/*
 * Abstract base that holds the Type code string and the integer AirFlow shared by every subclass.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public abstract class CalculationDTO
    {
        /// <summary>
        /// Subclass getters slice this at fixed offsets, so it must be non-null and long enough, or
        /// reading them throws.
        /// </summary>
        public string Type { get; set; }
        public int AirFlow { get; set; }
    }
}
