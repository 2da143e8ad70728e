/*
 * Data carriers for air-throw figures. A base class holds two strings and ten double values. Four
 * subclasses each add a TipoVena property typed by one of the enums, plus extra strings or, for
 * D601AirThrowDataDTO, extra doubles. The classes hold no logic, and the interfaces in Servicios
 * expose them as read-write properties. Strings that are never set stay null, and doubles that are
 * never set stay 0.
 */
using BELVOVIA.Calculators.ImgAirThrow.Enums;

namespace BELVOVIA.Calculators.ImgAirThrow.DTOs
{
    public class AirThrowDataDTO
    {
        public string Codigo { get; set; }
        public string Producto { get; set; }

        public double x { get; set; }
        public double y { get; set; }
        public double vmax { get; set; }
        public double vmit { get; set; }
        public double xkr { get; set; }
        public double atk { get; set; }
        public double yh { get; set; }
        public double ath { get; set; }
        public double tv { get; set; }
        public double i { get; set; }
    }

    public class DifusserAirThrowDataDTO : AirThrowDataDTO
    {
        /// <summary>
        /// Left unset, TipoVena holds enum value 0, which is Difusor_Techo_V_SI_1_X_C.
        /// </summary>
        public AirThrowDiffuser TipoVena { get; set; }
        public string Ubicacion { get; set; }
        public string Vena { get; set; }
        public string Techo { get; set; }
        public string Esquema { get; set; }
        public string RadioCritico { get; set; }
        public string Temperatura { get; set; }
        public string XY { get; set; }
    }
    public class SlotDifusserAirThrowDataDTO : AirThrowDataDTO
    {
        public AirThrowSlotDiffuser TipoVena { get; set; }
        public string Ubicacion { get; set; }
        public string Vena { get; set; }
        public string Techo { get; set; }
        public string Esquema { get; set; }
        public string RadioCritico { get; set; }
        public string Vertical { get; set; }
        public string Temperatura { get; set; }
        public string XY { get; set; }
    }
    public class D601AirThrowDataDTO : AirThrowDataDTO
    {
        /// <summary>
        /// Left unset, TipoVena is DISA601, the only member of AirThrowD601.
        /// </summary>
        public AirThrowD601 TipoVena { get; set; }
        public double VmaxTE { get; set; }
        public double VmaxSU { get; set; }
        public double LSU { get; set; }
        public double Xw { get; set; }
    }
    public class GrilleAirThrowDataDTO : AirThrowDataDTO
    {
        /// <summary>
        /// Uses the same AirThrowDiffuser enum as DifusserAirThrowDataDTO, but this class has no
        /// Temperatura or XY strings.
        /// </summary>
        public AirThrowDiffuser TipoVena { get; set; }
        public string Ubicacion { get; set; }
        public string Vena { get; set; }
        public string Techo { get; set; }
        public string Esquema { get; set; }
        public string RadioCritico { get; set; }
    }
}
