/*
 * Uses the same fixed Type layout as the BKAEN variant: a five-character Model, then B and H
 * parsed as three-digit integers.
 */
using System;

namespace BraleTec.DTOs.CalculationsDTOs
{
    public class BKPENCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 5); }
        }

        /// <summary>
        /// Reads indices 6–8 and H reads 10–12, so Type needs at least 13 characters.
        /// </summary>
        public int B { get { return Int32.Parse(Type.Substring(6, 3)); } }

        public int H { get { return Int32.Parse(Type.Substring(10, 3)); } }
    }
}
