namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Conexión hidráulica" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601ConexionHidraulicaDTO : ParameterDTO
    {
        /// <summary>
        /// Posición de conexión hidráulica inferior 1 (WCY1)
        /// </summary>
        [XmlElement("WCY1")]
        public string WCY1 { get; set; }

        /// <summary>
        /// Posición de la primera conexión hidráulica (WHY1)
        /// </summary>
        [XmlElement("WHY1")]
        public string WHY1 { get; set; }

        /// <summary>
        /// Posición de la segunda conexión hidráulica (WHY2)
        /// </summary>
        [XmlElement("WHY2")]
        public string WHY2 { get; set; }

        /// <summary>
        /// Posición de conexión hidráulica superior 2 (WCY2)
        /// </summary>
        [XmlElement("WCY2")]
        public string WCY2 { get; set; }

        /// <summary>
        /// Distancia desde la pared hasta la conexión hidráulica (WX)
        /// </summary>
        [XmlElement("WX")]
        public string WX { get; set; }

        /// <summary>
        /// Distancia desde la pared hasta el reenvío (WZ)
        /// </summary>
        [XmlElement("WZ")]
        public string WZ { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. The six connection
        /// positions are strings, so a missing element leaves its property null and no numeric
        /// check is done when reading. The element names must keep matching the stored files.
        /// </summary>
        public D601ConexionHidraulicaDTO() : base()
        {
        }
    }
}
