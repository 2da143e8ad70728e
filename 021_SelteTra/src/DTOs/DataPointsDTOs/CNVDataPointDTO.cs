/*
 * Smaller CNV data-point record holding an int L, a string LG, the _C group, CODIGO and TEXTO,
 * with no _F group. Equality and hashing come from the base and depend only on Type.
 */
using System;

namespace SelteTra.DTOs.DataPointsDTOs
{
    [Serializable]
    public class CNVDataPointDTO : DataPointDTO
    {
        #region Propiedades

        public int L { get; set; }
        public string LG { get; set; }
        public int CW_C { get; set; }
        public double QTT_C { get; set; }
        public double APW_C { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }



        #endregion

        #region Constructor

        public CNVDataPointDTO() { }
        #endregion
    }
}
