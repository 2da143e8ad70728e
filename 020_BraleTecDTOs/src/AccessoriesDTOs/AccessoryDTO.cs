/*
 * Defines accessory data-transfer classes for XML serialization, each deriving from AccessoryDTO
 * and carrying the same four text members. The manufacturer, order code and short description are
 * written as plain child elements. The long description is kept as an ignored string and reaches
 * the serializer through a CDATA wrapper property that reuses the element name longDescription. On
 * write, the wrapper builds a CDATA node from the string; on read, the serializer passes the
 * parsed node back and its text is copied into the string, so code outside serialization only
 * touches longDescription.
 */
using System;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.AccessoriesDTOs
{
    /// <summary>
    /// Every class in this namespace repeats these members line for line; a change to the XML shape
    /// made here must be copied to all the others, or their documents will diverge.
    /// </summary>
    [Serializable] public class DSXAccessoryDTO : AccessoryDTO
    {
        /// <summary>
        /// XmlElement without an explicit name uses the property name, so the element is called
        /// manufacturer with this exact casing; renaming the property renames the element.
        /// </summary>
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        /// <summary>
        /// Ignored so the serializer does not emit a second longDescription element beside the
        /// CDATA one below; application code reads and writes this plain string.
        /// </summary>
        [XmlIgnore] public string longDescription { get; set; }
        /// <summary>
        /// Gives this wrapper the element name longDescription, so the XML keeps the natural name
        /// while its content is a CDATA section and markup characters in the text are not escaped.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // A fresh XmlDocument is created on each read only to act as the node factory; the
            // returned node is not stored, so every serialization builds a new section from the
            // current longDescription.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // On deserialization the serializer hands over the parsed CDATA node and only its
            // Value text is kept; for example, a section holding <b>x</b> sets longDescription to
            // that literal eight-character string.
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// DSCAccessoryDTO repeats the DSX layout exactly, including the CDATA round trip through
    /// longDescription.
    /// </summary>
    [Serializable] public class DSCAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// Same four members; manufacturer, ordercode and shortDescription are serialized with normal
    /// XML escaping, unlike the CDATA description.
    /// </summary>
    [Serializable] public class COMBIDSCAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// Assigning longDescription directly is enough before serializing; the wrapper is recomputed
    /// from it, so the two never need separate updates.
    /// </summary>
    [Serializable] public class DSCPLAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// The wrapper getter returns a node created by a throwaway document and never appended to it;
    /// only its text matters to the serializer.
    /// </summary>
    [Serializable] public class DSCXLAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// Same members and behavior as the accessory classes above; keep edits in step across all
    /// fifteen.
    /// </summary>
    [Serializable] public class DSCXLSAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// IBQAccessoryDTO follows the identical layout; its CDATA setter copies only the node text and
    /// does not keep the node itself.
    /// </summary>
    [Serializable] public class IBQAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    [Serializable] public class IBRAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    [Serializable] public class IDAAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    [Serializable] public class IKAAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// KGAccessoryDTO uses the same member set and the same CDATA handling of longDescription.
    /// </summary>
    [Serializable] public class KGAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    [Serializable] public class PAAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    [Serializable] public class PILAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    [Serializable] public class DQJAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
    /// <summary>
    /// WGAAccessoryDTO closes the set with the same four text members and CDATA wrapper.
    /// </summary>
    [Serializable] public class WGAAccessoryDTO : AccessoryDTO
    {
        [XmlElement] public string manufacturer { get; set; }
        [XmlElement] public string ordercode { get; set; }
        [XmlElement] public string shortDescription { get; set; }
        [XmlIgnore] public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
}
