/*
 * Flat CTT data-point record with the same fields as the CSL point, including the string H.
 * Equality and hashing are inherited and depend only on Type, so two CTT points sharing a Type
 * compare equal whatever these values are.
 */
using System;

namespace SelteTra.DTOs.DataPointsDTOs
{
    [Serializable]
    public class CTTDataPointDTO : DataPointDTO
    {
        #region Propiedades

        public string H { get; set; }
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



        #endregion

        #region Constructor

        public CTTDataPointDTO() { }
        #endregion
    }
}
