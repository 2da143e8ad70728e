/*
 * Splits Type into a four-character Model at indices 0 to 3 and a three-character NW, skipping the
 * character at index 4.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class VMPRCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 4);
            }
        }
        /// <summary>
        /// Reads indices 5 to 7, so Type must be at least eight characters long or Substring
        /// throws.
        /// </summary>
        public string NW
        {
            get
            {
                return this.Type.Substring(5, 3);
            }
        }
    }
}
