namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Diámetro de los tubos de conexión de aire" de la familia (DR_BIM_RAD_F_NoBaja verde_1.0).
    /// </summary>
    public class CNVAAirConnectingDiameterDTO : ParameterDTO
    {
        /// <summary>
        /// Tamaño del diámetro del filete (D)
        /// </summary>
        [XmlElement("D")]
        public string D { get; set; }

        /// <summary>
        /// Diámetro de los tubos de las conexiones para reenvío de aire (DGD)
        /// </summary>
        [XmlElement("DGD")]
        public string DGD { get; set; }

        /// <summary>
        /// Incremento de longitud de los tubitos soldados al colector derecho (PZ)
        /// </summary>
        [XmlElement("PZ")]
        public string PZ { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. D, DGD and PZ are strings,
        /// so a missing element leaves its property null and the text is not checked as a number.
        /// </summary>
        public CNVAAirConnectingDiameterDTO() : base()
        {
        }
    }
}
