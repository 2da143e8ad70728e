/*
 * Reads a six-character Model from Type and parses L from the five characters at indices 7–11; DS
 * is set separately.
 */
using System;

namespace BraleTec.DTOs.CalculationsDTOs
{

    public class DSACalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 6); }
        }

        public int L
        {
            // For "ABCDEF-01500", L is 1500, since Int32.Parse drops the leading zero; non-digits
            // throw FormatException.
            get { return Int32.Parse(Type.Substring(7, 5)); }
        }

        public string DS { get; set; }
    }

}
