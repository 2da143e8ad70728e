/*
 * Flat D601 data-point record with the AQS fields plus LG. Equality and hashing come from the base
 * and depend only on Type.
 */
using System;

namespace SelteTra.DTOs.DataPointsDTOs
{
    [Serializable]
    public class D601DataPointDTO : DataPointDTO
    {
        #region Propiedades

        public string USO { get; set; }
        public int CW_F { get; set; }
        public double QTT_F { get; set; }
        public double APW_F { get; set; }
        public int CW_C { get; set; }
        public double QTT_C { get; set; }
        public double APW_C { get; set; }
        public int LWA { get; set; }
        public double VR { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        /// <summary>
        /// LG is an int here, while the CNVA and CNV points declare it as a string, so code shared
        /// across series cannot treat it as one type.
        /// </summary>
        public int LG { get; set; }
        #endregion

        #region Constructor

        public D601DataPointDTO() { }
        #endregion
    }
}
