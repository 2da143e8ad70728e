/*
 * Flat AQS data-point record of string, int and double auto-properties with no XML attributes. The
 * _F and _C groups have matching types. Equality and hashing are inherited and use only Type, so
 * two AQS points with the same Type compare equal whatever these fields hold.
 */
using System;

namespace SelteTra.DTOs.DataPointsDTOs
{
    [Serializable]
    public class AQSDataPointDTO : DataPointDTO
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



        #endregion

        #region Constructor

        public AQSDataPointDTO() { }
        #endregion
    }
}
