/*
 * Reads a six-character Model from Type and parses NW from indices 7–9; for example, "ABCDEF-250"
 * gives NW 250.
 */
using System;

namespace BraleTec.DTOs.CalculationsDTOs
{
    public class BSKRPREUCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 6); }
        }

        public int NW
        {
            // Throws FormatException if the slice is not numeric, and ArgumentOutOfRangeException
            // if Type is shorter than 10 characters.
            get { return Int32.Parse(Type.Substring(7, 3)); }
        }

    }
}
