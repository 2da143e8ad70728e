/*
 * Plain mutable data classes carry the values passed to and returned from several calculators,
 * using auto-properties only. No member computes, validates or converts anything, so every rule
 * about allowed values lives in the code that fills and reads these objects. Three of the classes
 * place their result fields after their input fields, marked by regions. Many member names repeat
 * across classes, sometimes with a different type or casing, so copying between classes is not a
 * plain one-to-one assignment. Strings stay null until set, except in the one class that gives
 * them empty-string defaults and also builds a nested code object for each instance.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.AguaWSS
{
    /// <summary>
    /// Input names here are PascalCase (Familia, Gama, Altitud) while the outputs and the other
    /// classes use uppercase names, so a case-sensitive name match will not pair Familia with
    /// NBS_DTO.FAMILIA. Gama is an int here but a string in CULTRASL_DTO and NBS_DTO, so moving it
    /// between them needs parsing or formatting. Unlike CULTRASL_DTO, this class has no
    /// Serializable attribute.
    /// </summary>
    public class CTT_DTO
    {
        #region Campos Input
        public string Familia { get; set; }
        public int Gama { get; set; }
        public string Alto { get; set; }
        public string Posicion { get; set; }
        public string Montaje { get; set;  }
        public string DifusorZu { get; set; }
        public string DifusorZuColor { get; set; }
        public string DifusorAb { get; set; }
        public string DifusorAbColor { get; set; }
        public string BocaAirePosicion { get; set; }
        public string BocaAireDiametro { get; set; }
        public string CnxHidraulicaPos { get; set; }
        public string CnxHidraulica { get; set; }
        public string CnxElectrica { get; set; }
        public string Control { get; set; }
        public string Bandeja { get; set; }
        public string Filtro { get; set; }
        public int Altitud { get; set; }
        public string USO { get; set; }
        public double SFP { get; set; }
        /// <summary>
        /// VZU and VZUtpc are ints beside double inputs such as VLS and Velocidad, so a fractional
        /// value must be cast, and (int) truncates toward zero: 12.9 becomes 12.
        /// </summary>
        public int VZU { get; set; }
        public int VZUtpc { get; set; }
        public double VLS { get; set; }
        public double Velocidad { get; set; }
        /// <summary>
        /// Consumo is a double here, while CULTRASL_DTO.CONSUMO is an int, so copying 1.5 across
        /// with a cast stores 1.
        /// </summary>
        public double Consumo { get; set; }
        #endregion

        #region Campos Output
        #region Doble
        public string CALCULOPOR { get; set; }
        public double TW1_K { get; set; }
        public double TW2_K { get; set; }
        public double TR_K { get; set; }
        public double TL2_K { get; set; }
        /// <summary>
        /// HR_K and HR2_K are ints, while D601_DTO.HR is a double, so a cast copy of 55.7 lands as
        /// 55.
        /// </summary>
        public int HR_K { get; set; }
        public int HR2_K { get; set; }
        public int VW_K { get; set; }
        public double QT_K { get; set; }
        public double QS_K { get; set; }
        public double QTT_K { get; set; }
        public double PAW_K { get; set; }
        public double TW1_H { get; set; }
        public double TW2_H { get; set; }
        public double TR_H { get; set; }
        public double TL2_H { get; set; }
        public int HR_H { get; set; }
        public int HR2_H { get; set; }
        public int VW_H { get; set; }
        public double QT_H { get; set; }
        public double QS_H { get; set; }
        public double QTT_H { get; set; }
        public double PAW_H { get; set; }
        #endregion

        #region Verano
        /// <summary>
        /// VP is an int beside the double VPls, so the two cannot hold the same fractional figure
        /// without conversion.
        /// </summary>
        public int VP { get; set; }
        public double VPls { get; set; }
        public double TP_K { get; set; }
        public double HRP_K { get; set; }
        public double QTP_K { get; set; }
        public double TP_H { get; set; }
        public double HRP_H { get; set; }
        public double QTP_H { get; set; }
        #endregion

        #region Espectro
        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        public int LWA { get; set; }
        #endregion

        #region Texto
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string DLLVERSION { get; set; }
        #endregion        

        #region Precio
        /// <summary>
        /// Only this class has the Precio region, so any copy into the other DTOs drops PRECIO and
        /// PG.
        /// </summary>
        public double PRECIO { get; set; }
        public string PG { get; set; }
        #endregion
        #endregion
    }

    /// <summary>
    /// Of the five classes in this file, only this one carries the Serializable attribute. Runtime
    /// serializers that check for it, such as BinaryFormatter, accept this type and throw a
    /// SerializationException for the others. The using System at the top of the file supplies this
    /// attribute.
    /// </summary>
    [Serializable]
    public class CULTRASL_DTO
    {
        #region Campos Input
        public string CODIGOMODELO { get; set; }
        public string GAMA { get; set; }
        /// <summary>
        /// NW is a string here but an int in NBS_DTO, so values moving between them need parsing,
        /// and parsing fails on non-numeric text.
        /// </summary>
        public string NW { get; set; }
        public string INSTALACION { get; set; }
        public string ALTURA { get; set; }
        public string CARCASACOLOR { get; set; }
        public string AISLAMIENTO { get; set; }
        public string MONTAJE { get; set; }
        public string SUJECION { get; set; }
        public string DIFZU { get; set; }
        public string DIFZUCOLOR { get; set; }
        public string DIFAB { get; set; }
        public string DIFABCOLOR { get; set; }
        public string MARCO { get; set; }
        public string BOCAPOS { get; set; }
        public string BOCADIM { get; set; }
        public string CNXHIDRAPOS { get; set; }
        public string CNXHIDRAREG { get; set; }
        public string CNXELEC { get; set; }
        public string CONTROL { get; set; }
        public string EVACUACION { get; set; }
        public string BOMBA { get; set; }
        public string MEDIDAS { get; set; }
        public int ALTITUD { get; set; }
        public string USO { get; set; }
        public double SFP { get; set; }
        public int VZU { get; set; }
        public double VLS { get; set; }
        /// <summary>
        /// VOLTIOS is a double here and an int in NBS_DTO, and POTENCIA is an int in both classes.
        /// </summary>
        public double VOLTIOS { get; set; }
        public int CONSUMO { get; set; }
        public int POTENCIA { get; set; }
        #endregion

        #region Campos Output

        #region Doble
        /// <summary>
        /// The Doble block repeats CTT_DTO's output names and types member for member, so those
        /// fields copy across unchanged.
        /// </summary>
        public string CALCULOPOR { get; set; }        
        public double TW1_K { get; set; }
        public double TW2_K { get; set; }
        public double TR_K { get; set; }
        public double TL2_K { get; set; }
        public int HR_K { get; set; }
        public int HR2_K { get; set; }
        public int VW_K { get; set; }
        public double QT_K { get; set; }
        public double QS_K { get; set; }
        public double QTT_K { get; set; }
        public double PAW_K { get; set; }
        public double TW1_H { get; set; }
        public double TW2_H { get; set; }
        public double TR_H { get; set; }
        public double TL2_H { get; set; }
        public int HR_H { get; set; }
        public int HR2_H { get; set; }
        public int VW_H { get; set; }
        public double QT_H { get; set; }
        public double QS_H { get; set; }
        public double QTT_H { get; set; }
        public double PAW_H { get; set; }        
        #endregion

        #region Verano
        public int VP { get; set; }
        public double VPls { get; set; }
        public double TP_K { get; set; }
        public double HRP_K { get; set; }
        public double QTP_K { get; set; }
        public double TP_H { get; set; }
        public double HRP_H { get; set; }
        public double QTP_H { get; set; }
        #endregion

        #region Espectro
        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        public int LWA { get; set; }
        #endregion

        #region Texto
        /// <summary>
        /// CODIGOGRID sits beside CODIGO here, NBS_DTO and D601_DTO, but CTT_DTO has no such
        /// member.
        /// </summary>
        public string CODIGOGRID { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string DLLVERSION { get; set; }
        #endregion

        #endregion

    }

    /// <summary>
    /// Every member is a string with no initializer, so a new instance, including the one D601_DTO
    /// creates for itself, has all properties null until a caller fills them.
    /// </summary>
    public class D601CodigoDTO
    {
        public string Gama { get; set; }
        public string Modelo { get; set; }
        public string ViasImpulsion { get; set; }
        public string NL { get; set; }
        public string ModeloTobera { get; set; }
        public string Instalacion { get; set; }
        public string AcabadoBateria { get; set; }
        public string PosicionCnxH { get; set; }
        public string Anchura { get; set; }
        public string Remate { get; set; }
        public string Variante { get; set; }
        public string LG { get; set; }
        public string Prolongacion { get; set; }
        public string Rejilla { get; set; }
        public string ColorElementos { get; set; }
        public string ColorCarcasa { get; set; }
        public string PosicionBoca { get; set; }
        public string BocaAire { get; set; }
        public string Retorno { get; set; }
        public string BocaRetorno { get; set; }
        public string Filtro { get; set; }
        public string Lamas { get; set; }
        public string Condensados { get; set; }
    }

    /// <summary>
    /// Unlike the other classes, every string here starts as "". A fresh instance can therefore be
    /// read with string methods without null checks, though a caller may still assign null later.
    /// Numeric members start at 0. This class has no input and output regions, and HR is a double,
    /// unlike the int HR_K elsewhere.
    /// </summary>
    public class D601_DTO
    {

        public string GAMA { get; set; } = "";
        public string MODELO { get; set; } = "";
        public string VIASIMPULSION { get; set; } = "";
        public string NL { get; set; } = "";
        public string MODELOTOBERA { get; set; } = "";
        public string INSTALACION { get; set; } = "";
        public int LONGITUD { get; set; }
        public int PS { get; set; }
        public int VZU { get; set; }
        public int AJUSTETOBERA { get; set; }
        public string BOCAS { get; set; } = "";
        public string BOCADIAMETRO { get; set; } = "";
        public double VeBo { get; set; }
        public int ALTITUD { get; set; }
        public string USO { get; set; } = "";
        public double HR { get; set; }
        public double TW1_K { get; set; }
        public double TW2_K { get; set; }
        public double TR_K { get; set; }
        public double TP_K { get; set; }
        public double TL2_K { get; set; }
        public int VW_K { get; set; }
        /// <summary>
        /// QL_K, QW_K and QT_K are ints here, while QT_K is a double in the other classes, so
        /// copying 3.75 across with a cast keeps 3.
        /// </summary>
        public int QL_K { get; set; }
        public int QW_K { get; set; }
        public int QT_K { get; set; }
        public double PAW_K { get; set; }
        
        public double TW1_H { get; set; }
        public double TW2_H { get; set; }
        public double TR_H { get; set; }
        public double TP_H { get; set; }
        public double TL2_H { get; set; }
        public int VW_H { get; set; }
        public int QL_H { get; set; }
        public int QW_H { get; set; }
        /// <summary>
        /// The _H group mirrors the _K group member for member, with the same int and double split.
        /// </summary>
        public int QT_H { get; set; }
        public double PAW_H { get; set; }

        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        public int LWA { get; set; }        
        public double X { get; set; }
        public double Y { get; set; }
        public double VmaxTE { get; set; }
        public double LSU { get; set; }
        public double VmaxSU { get; set; }
        public double TV { get; set; }
        public double I { get; set; }
        public double XKR { get; set; }
        public double XW { get; set; }
        public string CODIGOGRID { get; set; } = "";
        /// <summary>
        /// Each D601_DTO builds its own D601CodigoDTO when constructed, so two instances share one
        /// only if a caller assigns the same object to both. Its inner strings are null even though
        /// this class's own strings default to "". Being virtual, the property can be overridden by
        /// a derived class.
        /// </summary>
        public virtual D601CodigoDTO CODIGODTO { get; set; } = new D601CodigoDTO();
        public string CODIGO { get; set; } = "";
        public string TEXTO { get; set; } = "";
        public string DLLVERSION { get; set; } = "";
    }

    /// <summary>
    /// Compared with CTT_DTO and CULTRASL_DTO, this class has no Verano fields and no QTT_K or
    /// QTT_H members, so copying into it drops those results. NW, VOLTIOS and POTENCIA are ints
    /// here.
    /// </summary>
    public class NBS_DTO
    {
        public string FAMILIA { get; set; }
        public string GAMA { get; set; }
        public int NW { get; set; }
        public string INSTALACION { get; set; }
        public string POSCNXHIDRA { get; set; }
        public string MARCOBOCA { get; set; }
        public string UNIONFLEX { get; set; }
        public string FILTRO { get; set; }
        public string EXTRACCIONFILTRO { get; set; }
        public string SEPARADOR { get; set; }
        public string MEZCLA { get; set; }
        public string MEDIDAS { get; set; }
        public int ALTITUD { get; set; }
        public string USO { get; set; }
        public double VELOCIDAD { get; set; }
        public int PS { get; set; }
        public int VZU { get; set; }
        public int VOLTIOS { get; set; }
        public int POTENCIA { get; set; }
        public double SFP { get; set; }
        #region Salidas
        /// <summary>
        /// Only the Salidas region is marked, and the inputs above it have no region of their own.
        /// </summary>
        public string CODIGOGRID { get; set; }
        public string CALCULOPOR { get; set; }
        public double TW1_K { get; set; }
        public double TW2_K { get; set; }
        public double TR_K { get; set; }
        public double TL2_K { get; set; }
        public int HR_K { get; set; }
        public int HR2_K { get; set; }
        public int VW_K { get; set; }
        public double QT_K { get; set; }
        public double QS_K { get; set; }
        public double PAW_K { get; set; }
        public double TW1_H { get; set; }
        public double TW2_H { get; set; }
        public double TR_H { get; set; }
        public double TL2_H { get; set; }
        public int HR_H { get; set; }
        public int HR2_H { get; set; }
        public int VW_H { get; set; }
        public double QT_H { get; set; }
        public double QS_H { get; set; }
        public double PAW_H { get; set; }
        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        public int LWA { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string DLLVERSION { get; set; }
        #endregion
    }
}
