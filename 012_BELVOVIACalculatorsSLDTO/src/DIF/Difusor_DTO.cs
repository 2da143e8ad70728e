/*
 * Adds geometry, option strings and further code/text fields to DifusorBase_DTO, and repeats
 * [Serializable] on itself.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.DIF
{
	/// <summary>
	/// This must stay in place, because the base class's attribute does not carry over to
	/// subclasses.
	/// </summary>
	[Serializable]
	public class Difusor_DTO : DifusorBase_DTO
	{
		public int NW { get; set; }
		public int H { get; set; }
		public int B { get; set; }
		public int L { get; set; }
		public int R { get; set; }
		public string? CAUDAL { get; set; }
		public string? AIRE { get; set; }
		public string? LAMAS { get; set; }
		public int RANURAS { get; set; }
		public double SEPARA { get; set; }
		public double VK { get; set; }
		public string? COMPUERTA { get; set; }
		public string? MONTAJE { get; set; }
		public string? TEMPERATURA { get; set; }
		public string? TECHO { get; set; }
		public int CARAS { get; set; }
		public string? SAK { get; set; }
		public string? S { get; set; }
		public string? OPCIONES { get; set; }
		public string? ACCESORIO { get; set; }
		public string? FILTRO { get; set; }
		//EXTRAS PARA SOLUTOOLS
		public int VZUpu { get; set; }
		/// <summary>
		/// With VZUpu above, these fields mix ints, doubles and nullable strings. FK_APT is the
		/// only int in the FK_ trio.
		/// </summary>
		public string? DV { get; set; }
		public int DS { get; set; }
		public string? RS { get; set; }
		public string? SS { get; set; }
		public string? GD { get; set; }
		public double EH { get; set; }
		public double Xa { get; set; }
		public string? FK_CODIGO { get; set; }
		public string? FK_TEXTO { get; set; }
		public int FK_APT { get; set; }
	}
}
