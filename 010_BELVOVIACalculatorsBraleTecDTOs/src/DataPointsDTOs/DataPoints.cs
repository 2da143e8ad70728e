/*
 * Defines one XML-serializable data-point class per product code, each adding its own input fields
 * to the DataPointDTO base. Every class uses the same XmlRoot name, "DataPoint", so an XML
 * document does not say which class it belongs to. The caller has to build the XmlSerializer for
 * the right concrete type, and reading the same XML with a different class silently drops elements
 * that class does not declare. Each property is a plain [XmlElement] without a name, so the
 * element name is exactly the property name, including its casing and spelling. Missing elements
 * leave ints and doubles at 0, bools at false and strings at null.
 */
using System;

#nullable disable
namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
    using System.Xml.Serialization;

    #region Datapoints

    /// <summary>
    /// Unlike DBBRR further down, Slots is an int here, so a document with text in Slots fails to
    /// deserialize as this type.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSADataPointDTO : DataPointDTO
    {
        /// <summary>
        /// XmlSerializer parses this element as an xsd:int; text that is not a whole number, such
        /// as "12.5" or "", makes Deserialize throw instead of leaving 0.
        /// </summary>
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int Slots { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        /// <summary>
        /// The element is named "Accesory", exactly as spelled here; renaming the property renames
        /// the element and stops existing documents from filling it.
        /// </summary>
        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// Same members as DSCPL. The DSCL, DSCXL, DSCXLS, DSX, DSXL and DSXW classes have the same
    /// members minus Temperature. They share no base class besides DataPointDTO, so a change to a
    /// member has to be repeated in each class.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSCDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }

        /// <summary>
        /// Temperature is kept as text, so the serializer does no numeric parsing and any string
        /// round-trips unchanged.
        /// </summary>
        [XmlElement]
        public string Temperature { get; set; }
    }

    /// <summary>
    /// Member set shared with DSCXL, DSCXLS, DSX, DSXL and DSXW: L plus four string options.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSCLDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSCPLDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }

        [XmlElement]
        public string Temperature { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSCXLDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSCXLSDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSXDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSXLDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class DSXWDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Blade { get; set; }

        [XmlElement]
        public string Slot { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// IDA and IKA declare identical members (NW, OpenDamper, SAK, Temperature, Accesory) and
    /// produce identical XML. Only the type chosen for the serializer tells them apart.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class IDADataPointDTO : DataPointDTO
    {
        /// <summary>
        /// NW is an int, so a missing element reads as 0, not as "no value".
        /// </summary>
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string SAK { get; set; }

        [XmlElement]
        public string Temperature { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// Only NW and a free-text State; an absent State element deserializes to null.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class IGADataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string State { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class IKADataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string SAK { get; set; }

        [XmlElement]
        public string Temperature { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// Carries both L and H as ints, plus string options. CeilingInfluence and AirJet here match
    /// the same names on AL.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class LWDDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Spigot { get; set; }

        [XmlElement]
        public string CeilingInfluence { get; set; }

        [XmlElement]
        public string AirJet { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// Same as the IDA shape without SAK and Temperature: NW, OpenDamper and Accesory.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class PILDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// NW plus three string settings; no OpenDamper or Accesory element is read for this type.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class PUSHDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string AirJet { get; set; }

        [XmlElement]
        public string AirVolumeRegulation { get; set; }

        [XmlElement]
        public string AirThrowAngle { get; set; }
    }

    /// <summary>
    /// Two integer sizes only; both default to 0 when their elements are absent.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class QADataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public int L { get; set; }
    }

    /// <summary>
    /// All four members are ints. The element for the count is named "Difusers", matching the
    /// property spelling.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class SARPDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public int Difusers { get; set; }

        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int B { get; set; }
    }

    /// <summary>
    /// Only NW; any other element in the document is ignored when read as this type.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class SARQDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
    }

    /// <summary>
    /// STV and TVO declare the same two members and serialize identically.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class STVDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        /// <summary>
        /// XmlSerializer writes doubles in invariant xsd:double format, e.g. 2.5 rather than 2,5,
        /// whatever the thread culture, and expects that format when reading.
        /// </summary>
        [XmlElement]
        public double Gap { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class TVODataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public double Gap { get; set; }
    }

    /// <summary>
    /// Disc, Reduction and OpenDamper are free text, so no value checks happen at serialization
    /// time.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class WDADataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Disc { get; set; }

        [XmlElement]
        public string Reduction { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }
    }


    /// <summary>
    /// FKF, FKU and FKW declare the same seven members: NW plus a code_/text_ pair for filter, box
    /// and diffuser.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class FKFDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        /// <summary>
        /// Element names here use lowercase with underscores exactly as declared. XML names are
        /// case-sensitive, so "Code_Filter" would not bind.
        /// </summary>
        [XmlElement]
        public string code_filter { get; set; }

        [XmlElement]
        public string code_box { get; set; }

        [XmlElement]
        public string code_diffuser { get; set; }

        [XmlElement]
        public string text_filter { get; set; }

        [XmlElement]
        public string text_box { get; set; }

        [XmlElement]
        public string text_diffuser { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class FKUDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string code_filter { get; set; }

        [XmlElement]
        public string code_box { get; set; }

        [XmlElement]
        public string code_diffuser { get; set; }

        [XmlElement]
        public string text_filter { get; set; }

        [XmlElement]
        public string text_box { get; set; }

        [XmlElement]
        public string text_diffuser { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class FKWDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string code_filter { get; set; }

        [XmlElement]
        public string code_box { get; set; }

        [XmlElement]
        public string code_diffuser { get; set; }

        [XmlElement]
        public string text_filter { get; set; }

        [XmlElement]
        public string text_box { get; set; }

        [XmlElement]
        public string text_diffuser { get; set; }
    }

    /// <summary>
    /// MINODSA, MINODSX and MINOPAB add no members. An instance serializes only what DataPointDTO
    /// declares, under the DataPoint root.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class MINODSADataPointDTO : DataPointDTO
    {
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class MINODSXDataPointDTO : DataPointDTO
    {
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class MINOPABDataPointDTO : DataPointDTO
    {
    }

    /// <summary>
    /// The largest member set in this file, mixing strings with bool, double and int values. Each
    /// non-string element must hold valid XML-schema text for its type, or Deserialize throws.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class PIANODataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string HeatingRegister { get; set; }

        [XmlElement]
        public string DamperPosition { get; set; }

        /// <summary>
        /// Read as xsd:boolean: "true", "false", "1" or "0" are accepted; "True" with a capital
        /// letter or "yes" is rejected.
        /// </summary>
        [XmlElement]
        public bool Variabel { get; set; }

        /// <summary>
        /// TRAUM and TEW are doubles written and read in invariant format, like Gap on STV.
        /// </summary>
        [XmlElement]
        public double TRAUM { get; set; }

        [XmlElement]
        public double TEW { get; set; }

        [XmlElement]
        public int VW { get; set; }

        /// <summary>
        /// The element is named "Altitud" as spelled here; a missing element yields 0.
        /// </summary>
        [XmlElement]
        public int Altitud { get; set; }
    }

    /// <summary>
    /// Uses B and H ints instead of NW. It also has Execution and the ZSQ flag, which the otherwise
    /// similar VQEX and VRAQ lack.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VAQSDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int B { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string Execution { get; set; }

        /// <summary>
        /// ZSQ follows the same xsd:boolean rules as Variabel; absent means false.
        /// </summary>
        [XmlElement]
        public bool ZSQ { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// VRAR and VREX declare exactly these nine members as well.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VARSDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// Has a string Model element in addition to NW. Its MountingDirection, TransitionPiece and
    /// HeatingRegister are all kept as text.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VASDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public string Model { get; set; }

        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string MountingDirection { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string TransitionPiece { get; set; }

        [XmlElement]
        public string HeatingRegister { get; set; }

        [XmlElement]
        public string DamperPosition { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// Subset of the VARS members without Damper and DS.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VLVDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// B and H with four string options; no MotorText, Mode or Variabel element is read for this
    /// type.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VMPQDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int B { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }
    }

    /// <summary>
    /// Round counterpart of the VMPQ shape: NW instead of B and H, plus Ductconnection.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VMPRDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }
    }

    /// <summary>
    /// Like VARS but without DS and Material.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VPEXDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// VQEX and VRAQ declare the same ten members; VAQS adds Execution and ZSQ to the same set.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VQEXDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int B { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class VRAQDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int B { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// Same members as VARS and VREX; only the serializer's target type distinguishes the three.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class VRARDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    [Serializable]
    [XmlRoot("DataPoint")]
    public class VREXDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public bool Variabel { get; set; }
    }

    /// <summary>
    /// L and H are ints and Vk is a double, so a fractional value is allowed in Vk but not in L or
    /// H.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class ALDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public double Vk { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string CeilingInfluence { get; set; }

        [XmlElement]
        public string Blades { get; set; }

        [XmlElement]
        public string AirJet { get; set; }

        [XmlElement]
        public string Temperature { get; set; }

        /// <summary>
        /// The element is named "Proyeccion", matching the property name exactly.
        /// </summary>
        [XmlElement]
        public string Proyeccion { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// Has both Damper and OpenDamper strings as separate elements, plus a Material option.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class BSGDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int H { get; set; }

        [XmlElement]
        public double Vk { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string CeilingInfluence { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }

    /// <summary>
    /// Here Slots is a string while DSA uses an int. A document valid for one of these classes can
    /// fail on the other.
    /// </summary>
    [Serializable]
    [XmlRoot("DataPoint")]
    public class DBBRRDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public string Slots { get; set; }

        [XmlElement]
        public string Blades { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        /// <summary>
        /// OpenDamper is an int on this class only; everywhere else in this file it is a string.
        /// Text such as "open" makes Deserialize throw for this type.
        /// </summary>
        [XmlElement]
        public int OpenDamper { get; set; }

        /// <summary>
        /// Vk is a double here too, written in invariant xsd:double format.
        /// </summary>
        [XmlElement]
        public double Vk { get; set; }
    }


    #endregion
}
