/*
 * Splits Type into a three-character Model at indices 0 to 2 and a one-character NW, skipping the
 * character at index 3.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class VASCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 3);
            }
        }
        /// <summary>
        /// Reads index 4 only, so Type must be at least five characters long or Substring throws.
        /// </summary>
        public string NW
        {
            get
            {
                return this.Type.Substring(4, 1);
            }
        }
    }
}
