/*
 * Splits Type into a four-character Model, a three-character B at indices 5 to 7 and a
 * three-character H, skipping the characters at indices 4 and 8.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class VMPQCalculationDTO : CalculationDTO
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
                return this.Type.Substring(5, 3);
            }
        }
        /// <summary>
        /// Reads indices 9 to 11, so a Type shorter than twelve characters makes this getter throw,
        /// even when Model and B still work.
        /// </summary>
        public string H
        {
            get
            {
                return this.Type.Substring(9, 3);
            }
        }
    }
}
