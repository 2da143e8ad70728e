/*
 * Holds one COMBIDSC product record for XML export, mapping each public property onto a protected
 * field of the generic ExportDTO base. Construction runs the base constructor first, which sets
 * the manufacturer, and then sets the series, ventilation type and short description.
 * XmlSerializer calls the parameterless constructor and then assigns properties, so any of these
 * elements found in the XML replace the defaults.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// Every export type here uses "product" as its root element, so the series is identified by
    /// the internalSeries element, not by the root.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class COMBIDSCExportDTO : ExportDTO<AirUnitsDTO, COMBIDSCDataArrayDTO, COMBIDSCAttributeDTO, COMBIDSCVariableGeoDTO, COMBIDSCAccessoryDTO>
    {
        #region Properties

        #region Export Properties

        [XmlElement]
        public string manufacturer
        {
            get => _manufacturer;
            set => _manufacturer = value;
        }

        [XmlElement]
        public string orderCode
        {
            get => _orderCode;
            set => _orderCode = value;
        }

        [XmlElement]
        public string internalSeries
        {
            get => _internalSeries;
            set => _internalSeries = value;
        }

        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }

        /// <summary>
        /// This auto-property has its own backing storage and does not read or write the base
        /// class's _componentType field.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }

        /// <summary>
        /// Hidden from XML so the text is written once, through longDescriptionCDATA.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// The getter wraps the text in a CDATA section created from a new XmlDocument on each
        /// call, so markup characters are written raw instead of escaped. On read, the setter
        /// copies the section's Value back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                var doc = new XmlDocument();
                return doc.CreateCDataSection(longDescription);
            }
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Written as an attributes wrapper element with one attribute child per list entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<COMBIDSCAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<COMBIDSCAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// Serialized under the element name ventilationData instead of the property name.
        /// </summary>
        [XmlElement("ventilationData")]
        public COMBIDSCDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }

        #endregion

        #region Export Properties CADGeometry

        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }

        /// <summary>
        /// Uses the same CDATA wrapping as longDescriptionCDATA and emits the lineasBIM text as
        /// cadGeometry.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get
            {
                var doc = new XmlDocument();
                return doc.CreateCDataSection(lineasBIM);
            }
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<COMBIDSCVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public COMBIDSCExportDTO() : base()
        {
            // These assignments write the protected fields directly, and the matching properties
            // read them back.
            _typeVentilation = "L_SDL";
            _internalSeries = "COMBIDSC";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
