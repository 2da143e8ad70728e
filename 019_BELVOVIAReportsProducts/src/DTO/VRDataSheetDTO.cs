/*
 * A plain data carrier with no behaviour. It holds every member inherited from ReguladorBase_DTO
 * plus motor, project, dimension and noise-image values that callers set one by one.
 */
using BELVOVIA.Calculators.SLDTO.VR;
using System;

namespace BELVOVIA.Reports.Products.DTO
{
    /// <summary>
    /// Todos los miembros de ReguladorBase_DTO mas todas propiedades indicadas acontinuación.
    /// </summary>
    public class VrDataSheetDTO : ReguladorBase_DTO
    {
        public string Motor { get; set; }
        public int MOTORAJUSTEMINIMO { get; set; }
        public string Project { get; set; }
        /// <summary>
        /// If never assigned, Date holds DateTime.MinValue rather than null.
        /// </summary>
        public DateTime Date { get; set; }
        public string Remarks { get; set; }
        /// <summary>
        /// Both noise images start as null, so any reader must handle a missing image.
        /// </summary>
        public byte[] ImgRuidoMin { get; set; } = null;
        public byte[] ImgRuidoMax { get; set; } = null;
        public string FAMILIA { get; set; }
        public string FileName { get; set; }
        public string TIPO { get; set; }
        public string MOTORTEXTO { get; set; }
        public string MODO { get; set; }        
        public string CONEXION { get; set; }
        public string COMPUERTA { get; set; }
        public string DS { get; set; }
        public string MATERIAL { get; set; }
        /// <summary>
        /// NW, B and H are ints and stay 0 when not assigned.
        /// </summary>
        public int NW { get; set; }
        public int B { get; set; }
        public int H { get; set; }
        public string EJECUCION { get; set; }
        public string JUNTA { get; set; }
        public string UNION { get; set; }
        public string FDS { get; set; }
    }
}
