/*
 * Adds one double, Vstutzen, to every field inherited from DifusorBaseAudix_DTO, which must itself
 * stay marked [Serializable] for this class to be binary-serialized.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.DIF
{
    [Serializable]
    public class DifusorAudix_DTO : DifusorBaseAudix_DTO
    {
        public double Vstutzen { get; set; }
    }
}
