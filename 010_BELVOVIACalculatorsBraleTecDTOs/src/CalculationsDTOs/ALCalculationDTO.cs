/*
 * Adds a settable DS string and a read-only Model, which is Type's first five characters, so Type
 * needs five or more or Substring throws.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class ALCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 5);
            }
        }
    }
}
