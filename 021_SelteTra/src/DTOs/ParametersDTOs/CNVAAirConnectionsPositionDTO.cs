namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Posición de las conexiones de aire" de la familia (DR_BIM_RAD_F_NoBaja verde_1.0).
    /// </summary>
    public class CNVAAirConnectionsPositionDTO : ParameterDTO
    {
        /// <summary>
        /// Distancia desde el eje hasta del centro de la pieza(PX)
        /// </summary>
        [XmlElement("PX")]
        public string PX { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. PX is a string, so a
        /// missing element leaves it null.
        /// </summary>
        public CNVAAirConnectionsPositionDTO() : base()
        {
        }
    }
}
