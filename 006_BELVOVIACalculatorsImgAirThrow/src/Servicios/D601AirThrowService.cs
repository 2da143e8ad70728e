/*
 * Produces a PNG diagram for the DTO's values. creaBMP checks the input and then fetches a
 * background bitmap from the embedded resources, keyed by the type's description string. It scales
 * that bitmap to picSize, writes the value labels over it with EscribeVenas0 and can draw a frame.
 * The PNG goes into the reusable MiImageStream and into MiImageBytes. Callers set D601AirThrow and
 * picSize first, and read MiImageBytes or MiImageStringBase64 only after creaBMP has produced an
 * image.
 */
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using BELVOVIA.Calculators.ImgAirThrow.Enums;
using BELVOVIA.Calculators.ImgAirThrow.Extension;
using BELVOVIA.Calculators.ImgAirThrow.Servicios.D601;
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Reflection;
using System.Resources;

namespace BELVOVIA.Calculators.ImgAirThrow.Servicios
{
    public class D601AirThrowService : ID601AirThrowService
    {
        /// <summary>
        /// Near-black text colour used by the brush in EscribeVenas0.
        /// </summary>
        private Color blackMe = Color.FromArgb(32, 32, 32);
        private Font miFont = new Font("Segoe UI variable", 9, FontStyle.Regular, GraphicsUnit.Point,
                                       Convert.ToByte(0));
        private Font miFontBold = new Font("Segoe UI variable", 9, FontStyle.Bold, GraphicsUnit.Point,
                                           Convert.ToByte(0));

        private string _ImgTitle = "";

        public string ImgTitle
        {
            set
            {
                // Keeps at most 20 characters, so a 25-character title is stored as its first 20.
                if (value.Length > 20)
                    _ImgTitle = value.Substring(0, 20);
                else
                    _ImgTitle = value;
            }
        }

        public Size picSize { get; set; }
        public bool Frame { get; set; }
        public D601AirThrowDataDTO D601AirThrow { get; set; }
        /// <summary>
        /// Background images are looked up in this resource set by the string from
        /// ToDescriptionStringD601.
        /// </summary>
        private ResourceManager rm = new ResourceManager("BELVOVIA.Calculators.ImgAirThrow.Servicios.D601.D601AirThrowResources",
                                                         Assembly.GetExecutingAssembly());

        public MemoryStream MiImageStream { get; private set; }
        /// <summary>
        /// Derived from MiImageBytes on each read, so it reflects the latest creaBMP result.
        /// </summary>
        public string MiImageStringBase64 => Convert.ToBase64String(MiImageBytes);
        public byte[] MiImageBytes { get; private set; }

        public D601AirThrowService()
        {
            MiImageStream = new MemoryStream();
        }

        /// <summary>
        /// An empty result means the input passed. With a null DTO, only the first message is
        /// returned, because RevisorVariables returns true.
        /// </summary>
        public string ValidarDatos()
        {
            string resultado = "";
            if (D601AirThrow == null) resultado = "No se han proporcionado valores. ";
            if (!RevisorVariables(D601AirThrow)) resultado += "Var Error";
            return resultado;
        }

        public void creaBMP()
        {
            if (!string.IsNullOrEmpty(ValidarDatos())) return;
            // RevisorVena sets TipoVena to DISA601 here, so the DISA601 background and labels are
            // the ones used below.
            if (!RevisorVena(D601AirThrow)) return;

            using Bitmap fondo = ImgFondo(D601AirThrow);
            // Draws a scaled copy of the background at picSize. The using declaration disposes
            // fondo at the end of the method, while pic stays independent.
            Bitmap pic = new Bitmap(fondo, picSize.Width, picSize.Height);
            if (D601AirThrow.TipoVena == AirThrowD601.DISA601) pic = EscribeVenas0(D601AirThrow, pic);
            Graphics g = Graphics.FromImage(pic);
            if (Frame) g.DrawRectangle(Pens.DarkGray, 0, 0, picSize.Width - 1, picSize.Height - 1);
            g.Dispose();
            // Truncates earlier output so that a shorter new PNG leaves no trailing bytes from a
            // previous call.
            MiImageStream.SetLength(0);
            pic.Save(MiImageStream, ImageFormat.Png);

            // Rewinds the stream for callers who read MiImageStream directly. ToArray copies the
            // whole stream regardless of position.
            MiImageStream.Seek(0, System.IO.SeekOrigin.Begin);
            MiImageBytes = MiImageStream.ToArray();
            pic.Dispose();
        }

        private Bitmap ImgFondo(D601AirThrowDataDTO D601)
        {
            return (Bitmap)rm.GetObject(D601.TipoVena.ToDescriptionStringD601());
        }

        /// <summary>
        /// Writes each label at a fixed pixel position on the background, and only for values above
        /// zero. Values below 0.1 print as "&lt; 0,1". Numbers use current-culture ToString, and
        /// PadLeft(4) pads short values, so 2.5 becomes " 2.5" in an invariant culture.
        /// </summary>
        private Bitmap EscribeVenas0(D601AirThrowDataDTO D601, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            g.DrawString("0,10 m", miFont, br, 425, 237);
            if (D601.VmaxTE > 0)
            {
                // The x and y labels depend on VmaxTE being positive, not on their own values.
                g.DrawString("x = " + D601.x.ToString().PadLeft(4) + " m", miFont, br, 72, 162);
                g.DrawString("y = " + D601.y.ToString().PadLeft(4) + " m", miFont, br, 55, 75);
                g.DrawString("Vmax1 = " + ((D601.VmaxTE < 0.1) ? " < 0,1" : D601.VmaxTE.ToString().PadLeft(4) + " m/s"),
                    miFont, br, 10, 140);
            }
            if (D601.VmaxSU > 0)
            {
                // L2 is not padded, unlike the other values.
                g.DrawString("L2 = " + D601.LSU.ToString() + " m", miFont, br, 460, 215);
                g.DrawString("Vmax2 = " + ((D601.VmaxSU < 0.1) ? " < 0,1" : D601.VmaxSU.ToString().PadLeft(4) + " m/s"),
                    miFont, br, 260, 225);
            }
            if (D601.Xw > 0)
            {
                g.DrawString("Xw = " + D601.Xw.ToString().PadLeft(4) + " m", miFont, br, 260, 162);
            }
            if (D601.xkr > 0)
            {
                g.DrawString("Xkr =  " + D601.xkr.ToString().PadLeft(4) + " m", miFont, br, 205, 60);
            }
            if (D601.tv > 0)
            {
                g.DrawString("TV = " + D601.tv.ToString().PadLeft(4), miFont, br, 440, 100);
            }
            if (D601.i > 0)
            {
                g.DrawString("I = " + D601.i.ToString().PadLeft(4), miFont, br, 450, 115);
            }
            return pPic;
        }

        private bool RevisorVena(D601AirThrowDataDTO D601)
        {
            try
            {
                // Overwrites whatever type the caller set.
                D601.TipoVena = AirThrowD601.DISA601;
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        private bool RevisorVariables(D601AirThrowDataDTO D601)
        {
            try
            {
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
