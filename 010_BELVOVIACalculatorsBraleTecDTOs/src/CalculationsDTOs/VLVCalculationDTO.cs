/*
 * Splits Type into a five-character Model at indices 0 to 4 and a three-character NW, skipping the
 * character at index 5.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class VLVCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 5);
            }
        }
        /// <summary>
        /// Reads indices 6 to 8, so Type must be at least nine characters long or Substring throws.
        /// </summary>
        public string NW
        {
            get
            {
                return this.Type.Substring(6, 3);
            }
        }
    }
}
