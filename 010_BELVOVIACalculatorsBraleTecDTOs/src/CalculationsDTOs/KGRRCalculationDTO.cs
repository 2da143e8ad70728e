/*
 * Adds a settable DS string and a read-only Model equal to the first seven characters of Type,
 * which must therefore hold seven or more.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class KGRRCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get
            {
                return this.Type.Substring(0, 7);
            }
        }
    }
}
