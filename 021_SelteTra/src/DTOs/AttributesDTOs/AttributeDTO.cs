/*
 * Abstract attribute base whose every instance carries a newly generated GUID string.
 */
using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.AttributesDTOs
{
    public abstract class AttributeDTO
    {
        #region Campos Privados

        /// <summary>
        /// The initializer runs per construction, so each new object gets a distinct id. XML
        /// deserialization then replaces it with the stored value.
        /// </summary>
        [XmlElement]
        public string guid = Guid.NewGuid().ToString();

        #endregion

        #region Constructor

        public AttributeDTO() { }
        #endregion
    }
}
