namespace BELVOVIA.Calculators.SLDTO.MINO
{
    /// <summary>
    /// Placa, Conexion and Accesorios are declared separately in each of the three Mino subclasses
    /// rather than in MinoBase_DTO, so code must use the concrete type to reach them.
    /// </summary>
    public class MinoDSA_DTO : MinoBase_DTO
    {
        public string ColorToberas { get; set; }
        public string Placa { get; set; }
        public string Plenum { get; set; }
        public string Conexion { get; set; }
        public string Accesorios { get; set; }
        public string Fijacion { get; set; }
    }

    /// <summary>
    /// Differs from MinoDSA_DTO only in having ColorLamas and DireccionVena where that class has
    /// ColorToberas and Plenum.
    /// </summary>
    public class MinoDSX_DTO : MinoBase_DTO
    {
        public string ColorLamas { get; set; }
        public string Placa { get; set; }
        public string DireccionVena { get; set; }
        public string Conexion { get; set; }
        public string Accesorios { get; set; }
        public string Fijacion { get; set; }
    }

    /// <summary>
    /// The smallest of the three variants: it has Marco and no Fijacion.
    /// </summary>
    public class MinoPAB_DTO : MinoBase_DTO
    {
        public string Placa { get; set; }
        public string Marco { get; set; }
        public string Conexion { get; set; }
        public string Accesorios { get; set; }
    }
}
