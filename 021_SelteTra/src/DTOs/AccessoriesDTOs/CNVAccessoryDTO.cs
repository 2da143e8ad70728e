using System;
using System.Xml;
using System.Xml.Serialization;

namespace SelteTra.DTOs.AccessoriesDTOs
{
    /// <summary>
    /// Same shape as the other accessory DTOs, so keep them in step when adding fields.
    /// </summary>
    [Serializable]
    public class CNVAccessoryDTO : AccessoryDTO
    {
        #region Public attributes

        /// <summary>
        /// Gets or sets the manufacturer.
        /// </summary>
        /// <value>The manufacturer.</value>
        [XmlElement]
        public string manufacturer { get; set; }
        /// <summary>
        /// Gets or sets the ordercode.
        /// </summary>
        /// <value>The ordercode.</value>
        [XmlElement]
        public string ordercode { get; set; }
        /// <summary>
        /// Gets or sets the short description.
        /// </summary>
        /// <value>The short description.</value>
        [XmlElement]
        public string shortDescription { get; set; }
        /// <summary>
        /// Gets or sets the long description.
        /// </summary>
        /// <value>The long description.</value>
        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Gets the long description.
        /// </summary>
        /// <value>The long description.</value>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Builds the CDATA node on each read, and every call allocates a new XmlDocument.
            get => new XmlDocument().CreateCDataSection(longDescription);
            // A missing element leaves longDescription null, because the setter is not called.
            set => longDescription = value.Value;
        }
        #endregion
    }
}
