/*
 * Common base for the DIF types. It holds int and double forms of some results, beam and velocity
 * doubles, int acoustic bands, pricing, several code/text string pairs and a PDF string. All
 * strings are string? and null until set.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.DIF
{
	/// <summary>
	/// [Serializable] is not inherited. Subclasses that need runtime serialization must carry it
	/// themselves, as Difusor_DTO does.
	/// </summary>
	[Serializable]
	public class DifusorBase_DTO
	{
		//GENERALES DE TODOS LOS DIFUSORES
		public string? TIPO { get; set; }
		public int VZU { get; set; }
		public int LWA { get; set; }
		public int APT { get; set; }
		/// <summary>
		/// VZUx, LWAx and APTx are double counterparts of the int VZU, LWA and APT above, so the
		/// two forms can differ by the fraction.
		/// </summary>
		public double VZUx { get; set; }
		public double LWAx { get; set; }
		public double APTx { get; set; }
		public double X { get; set; }
		public double Y { get; set; }
		public double VMAX { get; set; }
		public double VMIT { get; set; }
		public double VMAXS { get; set; }
		public double VMAXM { get; set; }
		public double ATOH { get; set; }
		public double ATOK { get; set; }
		public double XKR { get; set; }
		public double YH { get; set; }
		public double I { get; set; }
		public double TV { get; set; }
		/// <summary>
		/// The eight str band ints have no LWA partner in this group.
		/// </summary>
		public int F63str { get; set; }
		public int F125str { get; set; }
		public int F250str { get; set; }
		public int F500str { get; set; }
		public int F1000str { get; set; }
		public int F2000str { get; set; }
		public int F4000str { get; set; }
		public int F8000str { get; set; }
		public double PRECIO { get; set; }
		public string? PG { get; set; }
		public string? DLLVERSION { get; set; }
		public string? CODIGO { get; set; }
		public string? TEXTO { get; set; }
		public string? DC_TEXTO { get; set; }
		/// <summary>
		/// The SK_, AK_ and inherited CODIGO/TEXTO pairs follow the same code-then-text order.
		/// </summary>
		public string? SK_CODIGO { get; set; }
		public string? SK_TEXTO { get; set; }
		public string? AK_CODIGO { get; set; }
		public string? AK_TEXTO { get; set; }
        public string? PDFCodeStringBase64 { get; set; }
    }
}
