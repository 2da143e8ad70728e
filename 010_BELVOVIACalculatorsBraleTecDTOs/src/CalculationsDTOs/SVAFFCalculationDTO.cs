/*
 * Adds a settable DS string and a read-only Model, which is Type's first nine characters, so Type
 * needs nine or more or Substring throws.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class SVAFFCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 9);
            }
        }
    }
}
