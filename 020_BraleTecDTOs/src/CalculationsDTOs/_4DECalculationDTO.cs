/*
 * Slices Type into Model (0–2), Air (4), NW (6–8), Airjet (10) and SSK (12–13); for example,
 * "ABC-X-123-Y-ZZ" gives Air X, NW 123, Airjet Y and SSK ZZ.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class _4DECalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model { get { return Type.Substring(0, 3); } }

        public string NW { get { return Type.Substring(6, 3); } }

        public string Air { get { return Type.Substring(4, 1); } }

        /// <summary>
        /// This is the furthest slice read, so Type needs at least 14 characters.
        /// </summary>
        public string SSK { get { return Type.Substring(12, 2); } }

        public string Airjet { get { return Type.Substring(10, 1); } }
    }
}
