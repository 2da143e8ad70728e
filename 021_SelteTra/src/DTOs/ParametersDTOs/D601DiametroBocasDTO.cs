namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Diámetro de bocas" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601DiametroBocasDTO : ParameterDTO
    {
        /// <summary>
        /// Fijar diámetro de bocas (DZ)
        /// </summary>
        [XmlElement("DZ")]
        public string DZ { get; set; }

        /// <summary>
        /// Diámetro de las bocas izquierdas superior e inferior (DZG)
        /// </summary>
        [XmlElement("DZG")]
        public string DZG { get; set; }

        /// <summary>
        /// Fijar diámetro de bocas (DA)
        /// </summary>
        [XmlElement("DA")]
        public string DA { get; set; }

        /// <summary>
        /// Diámetro de las bocas derechas superior e inferior (DAG)
        /// </summary>
        [XmlElement("DAG")]
        public string DAG { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. DZ, DZG, DA and DAG are
        /// strings, so a diameter missing from the XML stays null and the text is not checked when
        /// read.
        /// </summary>
        public D601DiametroBocasDTO() : base()
        {
        }
    }
}
