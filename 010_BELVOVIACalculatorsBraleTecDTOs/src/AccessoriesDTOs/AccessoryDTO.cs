/*
 * Defines an empty base type and a set of accessory records, each carrying the same four strings:
 * manufacturer, order code, short description and long description. Each record is shaped for
 * XmlSerializer. The three short strings map to elements of the same name. The long description is
 * held as a plain string but written and read through a companion property that wraps it in a
 * CDATA section. Serialization calls the companion getter, which builds the CDATA node on demand;
 * deserialization calls its setter, which copies the node's text back into the plain string. The
 * records share no state and need no call order.
 */
using System;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs
{
    /// <summary>
    /// Common base for every accessory record below. It holds no data, so code can refer to any
    /// record through one type while each subclass declares its own copy of the fields.
    /// </summary>
    public class AccessoryDTO
    {
        /// <summary>
        /// Explicit public parameterless constructor. XmlSerializer can only create types that have
        /// one, and the subclasses reach it through their implicit default constructors.
        /// </summary>
        public AccessoryDTO()
        {
        }
    }

    /// <summary>
    /// Accessory record whose members match every other record here. Only the type name differs, so
    /// the type, not the data, tells the records apart.
    /// </summary>
    [Serializable()]
    public class COMBIDQJAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        /// <summary>
        /// Plain string used by code. XmlIgnore keeps the serializer from writing it as a second
        /// element, because longDescriptionCDATA already claims the element name longDescription.
        /// </summary>
        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Serializer-facing view of longDescription. Because its type is an XmlNode subclass, the
        /// content is written as raw CDATA, so a value such as a &lt; b &amp; c appears as
        /// &lt;![CDATA[a &lt; b &amp; c]]&gt; rather than with escaped entities.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                // A fresh XmlDocument serves only as a factory for the node, and nothing keeps it.
                // Each read builds a new node, so edits made to a returned node do not reach
                // longDescription.
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                // Only the node's text is kept, which is how the element's content reaches
                // longDescription during deserialization. If the element is absent, the serializer
                // never calls this setter and longDescription stays null.
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Same layout as COMBIDQJAccessoryDTO. The three XmlElement strings serialize under their own
    /// property names: manufacturer, ordercode and shortDescription.
    /// </summary>
    [Serializable()]
    public class COMBIDSCAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Getter and setter act as in COMBIDQJAccessoryDTO: each read allocates a new document and
        /// node, and a write keeps only the node's Value.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Another record with the shared shape. Each class declares its own copies of these members
    /// rather than inheriting them from AccessoryDTO.
    /// </summary>
    [Serializable()]
    public class COMBIPILAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        /// <summary>
        /// Ignored by the serializer. After deserialization it holds whatever text the
        /// longDescription element carried, or null if that element was absent.
        /// </summary>
        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Shares the four-string layout. When serialized as a root object, its element name is the
    /// class name, _4DEAccessoryDTO, since no XmlRoot attribute is given.
    /// </summary>
    [Serializable()]
    public class _4DEAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Named longDescription so the XML carries the element under the plain string's name, and
        /// the wrapper property's own name never appears in the document.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Shares the four-string layout with the records above; only its type, and so its default root
    /// element name, differs.
    /// </summary>
    [Serializable()]
    public class _4DFAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// A round trip keeps the text: serializing writes the string into CDATA, and deserializing
        /// hands the parsed node to the setter, which stores its Value.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Same members as the other records. An instance with every string set serializes to four
    /// child elements, one of them holding its text inside CDATA.
    /// </summary>
    [Serializable()]
    public class AUDIXAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Accessory record with the shared shape; all four strings start as null until set by code or
    /// by the serializer.
    /// </summary>
    [Serializable()]
    public class DAVAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Reading this property never changes longDescription; it only wraps the current value in
        /// a new node.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Same layout again. Unlike the long description, manufacturer, ordercode and shortDescription
    /// are written with normal XML escaping.
    /// </summary>
    [Serializable()]
    public class DBBAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Record with the common four strings; none of its members checks content or length.
    /// </summary>
    [Serializable()]
    public class DHVAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// The setter reads Value from its argument. The serializer supplies a node whenever the
        /// longDescription element is present.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Shares the layout. Both description properties read and write the same underlying string.
    /// </summary>
    [Serializable()]
    public class DOAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Another record of the same shape, declared independently of the others so the serializer
    /// treats it as its own type.
    /// </summary>
    [Serializable()]
    public class DQFAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Same members as COMBIDQJAccessoryDTO but a separate type. XML written for one fails to load
    /// as the other, since the serializer checks the root element name, which defaults to the class
    /// name.
    /// </summary>
    [Serializable()]
    public class DQJAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }

    /// <summary>
    /// Record with the shared shape. The Serializable attribute is separate from the XmlElement
    /// attributes that the XML serializer reads.
    /// </summary>
    [Serializable()]
    public class DQJARAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
 
    /// <summary>
    /// Same four strings. Each has a public getter and setter, which XmlSerializer needs in order
    /// to both write and read them.
    /// </summary>
    [Serializable()]
    public class DQJSLAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Element name fixed as longDescription: renaming the property would not change the XML,
        /// while changing this argument would.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
 
    /// <summary>
    /// Record with the common layout, identical to DQJSLAccessoryDTO apart from its name.
    /// </summary>
    [Serializable()]
    public class DQJSLCAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Shared layout. Nothing ties an instance to any other, so records can be built and serialized
    /// independently.
    /// </summary>
    [Serializable()]
    public class DSAAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
 
    /// <summary>
    /// Another member of the set; like the others, it declares its fields itself rather than
    /// through AccessoryDTO.
    /// </summary>
    [Serializable()]
    public class DSCAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Same members as DSCAccessoryDTO; only the type name keeps them apart.
    /// </summary>
    [Serializable()]
    public class DSCLAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// Each serialization of a record calls this getter and so allocates one XmlDocument for
        /// it.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Shares the four-string layout; order codes and manufacturers are plain strings with no
    /// format imposed.
    /// </summary>
    [Serializable()]
    public class DSCPLAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Same members as the neighbouring DSC records.
    /// </summary>
    [Serializable()]
    public class DSCXLAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Another record with the shared shape; its long description uses the same CDATA wrapping as
    /// every other record.
    /// </summary>
    [Serializable()]
    public class DSCXLSAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Shared layout. A null shortDescription or ordercode is left out of the XML, since
    /// XmlSerializer omits null reference members by default.
    /// </summary>
    [Serializable()]
    public class DSXAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Record matching DSXAccessoryDTO member for member.
    /// </summary>
    [Serializable()]
    public class DSXLAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Same four strings as the other records; serializing and deserializing it follows the same
    /// path through longDescriptionCDATA.
    /// </summary>
    [Serializable()]
    public class DSXWAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
    
    /// <summary>
    /// Last record of the set, laid out like the rest.
    /// </summary>
    [Serializable()]
    public class IDAAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }

        [XmlElement]
        public string ordercode { get; set; }

        [XmlElement]
        public string shortDescription { get; set; }

        [XmlIgnore]
        public string longDescription { get; set; }
        /// <summary>
        /// When loading, the serializer builds the node from the element and passes it here. The
        /// stored text is the node's Value, without CDATA markers.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                longDescription = value.Value;
            }
        }
    }
}
