/*
 * Splits Type into a four-character Model, a four-character B at indices 5 to 8 and a
 * four-character H, skipping the characters at indices 4 and 9.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class VRAQCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 4);
            }
        }
        public string B
        {
            get
            {
                return this.Type.Substring(5, 4);
            }
        }
        /// <summary>
        /// Reads indices 10 to 13, so a Type shorter than fourteen characters makes this getter
        /// throw, even when Model and B still work.
        /// </summary>
        public string H
        {
            get
            {
                return this.Type.Substring(10, 4);
            }
        }
    }
}
