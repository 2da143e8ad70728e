/*
 * Produces a PNG diagram of a slot diffuser's air throw. A Difusor_DTO is mapped per KeyFamily
 * into a SlotDifusserAirThrowDataDTO and normalised by RevisaDatos. creaBMP then validates it,
 * classifies it into an AirThrowSlotDiffuser layout, loads the matching background bitmap from
 * embedded resources, writes value labels at fixed pixel positions and saves the result into
 * MiImageStream and MiImageBytes. KeyFamily must be set before DifusserDto, and picSize before
 * creaBMP. The working DTO is shared state: ValidarDatos writes RadioCritico, Vertical and Esquema
 * through AjustaDto, and RevisorVena reads them to set TipoVena, which picks both the background
 * and the drawing method.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using BELVOVIA.Calculators.ImgAirThrow.Enums;
using BELVOVIA.Calculators.ImgAirThrow.Extension;
using BELVOVIA.Calculators.SLDTO.DIF;

namespace BELVOVIA.Calculators.ImgAirThrow.Servicios
{
    /// <summary>
    /// Each instance keeps one current DTO, one title and one output stream, so using a single
    /// instance for several diffusers overwrites the inputs and outputs of the previous one.
    /// </summary>
    public class SlotDiffusersAirThrowService : ISlotDiffusersAirThrowService
    {
        /// <summary>
        /// Near-black RGB(32, 32, 32) colour; every drawing method builds its text brush from it.
        /// </summary>
        private Color blackMe = Color.FromArgb(32, 32,32);
        /// <summary>
        /// The 24-point font is used only for the title line at (15, 485); the 20-point regular
        /// font below draws every value label.
        /// </summary>
        Font miFontL = new Font("Segoe UI variable", 24, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
        Font miFont = new Font("Segoe UI variable", 20, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
        Font miFontBold = new Font("Segoe UI variable", 20, FontStyle.Bold, GraphicsUnit.Point, Convert.ToByte(0));
        /// <summary>
        /// Starts empty, so the IsNullOrWhiteSpace checks in the drawing methods skip the title
        /// until ImgTitle is assigned.
        /// </summary>
        private string _ImgTitle = "";

        public SlotDiffusersAirThrowService()
        {
            // Created once per instance and reused by every creaBMP call, which clears it before
            // writing.
            MiImageStream = new MemoryStream();
        }

        public string ImgTitle
        {
            // Write-only. A title longer than 120 characters is cut to its first 120, e.g. a
            // 150-character title keeps characters 0 to 119. Assigning null throws
            // NullReferenceException at value.Length.
            set => _ImgTitle = value.Length > 120 ? value.Substring(0, 120) : value;
        }

        /// <summary>
        /// Size of the output bitmap; the background is stretched to it, but the label coordinates
        /// are fixed pixels and do not scale. Width and height must be positive before creaBMP,
        /// since the Bitmap constructor rejects a zero size.
        /// </summary>
        public Size picSize { get; set; }
        /// <summary>
        /// When true, creaBMP adds a one-pixel dark-gray border around the finished image.
        /// </summary>
        public bool Frame { get; set; }
        /// <summary>
        /// Read by objTodto at the moment DifusserDto is assigned, so it must be set first;
        /// changing it afterwards does not remap the data.
        /// </summary>
        public String KeyFamily { get; set; }
        /// <summary>
        /// Working data for validation and drawing. ValidarDatos, AjustaDto and RevisorVena write
        /// derived fields into this same object, and RevisaDatos has already altered its numbers.
        /// </summary>
        public SlotDifusserAirThrowDataDTO SlotDiffusersAirThrow { get; set; }
        /// <summary>
        /// Write-only; converts immediately through objTodto. An unrecognised or null KeyFamily
        /// yields null here, which ValidarDatos later reports as no values supplied.
        /// </summary>
        public Difusor_DTO DifusserDto { set => SlotDiffusersAirThrow = objTodto(value); }
        /// <summary>
        /// Holds the last PNG written by creaBMP, positioned at its start.
        /// </summary>
        public MemoryStream MiImageStream { get; private set; }
        /// <summary>
        /// Array copy of the stream contents. When creaBMP returns early, this and MiImageStream
        /// keep the output of the previous successful call.
        /// </summary>
        public byte[] MiImageBytes { get; private set; }
        /// <summary>
        /// This class only ever assigns it true, in RevisaDatos, when a nonzero x is larger than a
        /// nonzero xkr.
        /// </summary>
        public bool xxkr { get; set; }

        /// <summary>
        /// Background images are looked up by name in this resource set embedded in the executing
        /// assembly; ImgFondo is its only reader.
        /// </summary>
        System.Resources.ResourceManager rm = new System.Resources.ResourceManager("BELVOVIA.Calculators.ImgAirThrow.Servicios.SlotDiffusers.SlotDiffusersAirThrowResources",
        System.Reflection.Assembly.GetExecutingAssembly());

        /// <summary>
        /// Returns an empty string when the data passes, otherwise the messages appended one after
        /// another. It also mutates the DTO through AjustaDto. Those derived fields depend only on
        /// x, y, yh, xkr, atk and Ubicacion, none of which AjustaDto writes, so repeated calls give
        /// the same result.
        /// </summary>
        public string ValidarDatos()
        {
            string miError = "";
            // Returns before any field check, since every later check dereferences the DTO.
            if (SlotDiffusersAirThrow == null)
            {
                miError = "No se han proporcionado valores. ";
                return miError;
            }

            // Contains is a substring test against the comma-joined text, so "Techo" passes and
            // "Suelo" fails. A null Ubicacion makes Contains throw ArgumentNullException, which
            // this method does not catch.
            if (!"Pared,Techo".Contains(SlotDiffusersAirThrow.Ubicacion))
            {
                miError += "Ubicacion <> Pared,Techo ";
            }
            // Same substring test for Vena. The single letters listed are the ones RevisorVena
            // branches on when Ubicacion is "Techo".
            if (!"V,B,D,L,R".Contains(SlotDiffusersAirThrow.Vena))
            {
                miError += "Vena <> V,B,D,L,R ";
            }
            // "XX" is accepted alongside "SI" and "NO". RevisorVena only routes "SI", and for
            // "Pared" any other value makes it return false, so creaBMP stops.
            if (!"SI,NO,XX".Contains(SlotDiffusersAirThrow.Techo))
            {
                miError += "Techo <> SI,NO";
            }

            // Runs even when earlier checks appended messages. It must run before RevisorVena,
            // which reads RadioCritico, Vertical and Esquema; creaBMP keeps that order by calling
            // this method first.
            AjustaDto(SlotDiffusersAirThrow);
            // Numeric completeness check; a failure appends "Var Error" after any text messages
            // above.
            if (!RevisorVariables(SlotDiffusersAirThrow))
            { miError += "Var Error"; }

            return miError;
        }
        /// <summary>
        /// Steps in order: validate, classify, load the background, draw labels, add the optional
        /// frame, encode PNG. Any validation message or a false classification returns silently
        /// with the previous output left in place.
        /// </summary>
        public void creaBMP()
        {
            // The || short-circuits, so RevisorVena runs only when ValidarDatos returned an empty
            // string, i.e. after AjustaDto has set the fields RevisorVena reads. RevisorVena must
            // also run before ImgFondo, which needs TipoVena.
            if (!String.IsNullOrEmpty(ValidarDatos()) || !RevisorVena(SlotDiffusersAirThrow)) { return; }
            using Bitmap fondo = ImgFondo(SlotDiffusersAirThrow);
            Bitmap pic = new Bitmap(fondo, picSize.Width, picSize.Height);

            // Each method draws onto pic and returns the same object. There is no default case, so
            // a TipoVena without a case leaves only the background. The _Y_F and _Y_C values share
            // one method and differ only in the background ImgFondo picked.
            switch (SlotDiffusersAirThrow.TipoVena)
            {
                case AirThrowSlotDiffuser.Lineal_Pared_X_SI_1_X: pic = EscribeVenas_Pared_X_SI_1_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Pared_X_SI_1_Xkr: pic = EscribeVenas_Pared_X_SI_1_Xkr(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_B_SI_1_Xkr: pic = EscribeVenas_Techo_B_SI_1_Xkr(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_B_SI_2_X: pic = EscribeVenas_Techo_B_SI_2_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_B_SI_1_X: pic = EscribeVenas_Techo_B_SI_1_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_D_SI_1_X: pic = EscribeVenas_Techo_D_SI_1_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_D_SI_1_Xkr: pic = EscribeVenas_Techo_D_SI_1_Xkr(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_D_SI_2_X: pic = EscribeVenas_Techo_D_SI_2_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_L_SI_1_X: pic = EscribeVenas_Techo_L_SI_1_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_L_SI_1_Xkr: pic = EscribeVenas_Techo_L_SI_1_Xkr(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_R_SI_1_X: pic = EscribeVenas_Techo_R_SI_1_X(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_R_SI_1_Xkr: pic = EscribeVenas_Techo_R_SI_1_Xkr(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_V_SI_1_X_Y_F: pic = EscribeVenas_Techo_V_SI_1_X_Y(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_V_SI_1_X_Y_C: pic = EscribeVenas_Techo_V_SI_1_X_Y(SlotDiffusersAirThrow, pic); break;
                case AirThrowSlotDiffuser.Lineal_Techo_V_SI_1_X_YH_C: pic = EscribeVenas_Techo_V_SI_1_X_YH(SlotDiffusersAirThrow, pic); break;


            }
            // A new Graphics is needed here because each drawing method disposes its own before
            // returning.
            Graphics g = Graphics.FromImage(pic);

            // DrawRectangle outlines one pixel more than the given width and height, so
            // subtracting 1 keeps the right and bottom edges inside the bitmap.
            if (Frame) { g.DrawRectangle(Pens.DarkGray, 0, 0, picSize.Width - 1, picSize.Height - 1); }
            // creaBMP empties MiImageStream before writing into it.
            g.Dispose();
            // Without truncation, a PNG shorter than the previous one would leave the old trailing
            // bytes in the stream and in MiImageBytes.
            MiImageStream.SetLength(0);
            pic.Save(MiImageStream, ImageFormat.Png);

            // Rewinds so a consumer reading MiImageStream gets the PNG from its start; ToArray
            // copies the whole buffer regardless of Position.
            MiImageStream.Seek(0, SeekOrigin.Begin);
            MiImageBytes = MiImageStream.ToArray();
            // Safe to release once both MiImageStream and MiImageBytes hold the encoded bytes.
            pic.Dispose();
        }

        /// <summary>
        /// Layout for Lineal_Techo_V_SI_1_X_YH_C, which RevisorVena picks for Vena "V" when
        /// Vertical is not "Y". It draws yh and the two speeds, and no title.
        /// </summary>
        private Bitmap EscribeVenas_Techo_V_SI_1_X_YH(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            // Set on each method's own Graphics; it does not carry over between calls.
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            // Each label appears only for a positive value. Zero is what RevisaDatos writes into
            // cleared fields, so a cleared value leaves its spot blank.
            if (SlotDiffusers.yh > 0)
            {
                g.DrawString("yh =  " + SlotDiffusers.yh.ToString() + " m", miFont, br, new Point(90, 140));
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(380, 280));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(380, 310));
            }

            return pPic;
        }
        /// <summary>
        /// Shared by the _Y_F and _Y_C layouts; it draws y instead of yh at the same spot, and no
        /// title.
        /// </summary>
        private Bitmap EscribeVenas_Techo_V_SI_1_X_Y(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(90, 140));
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(380, 280));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(380, 310));
            }

            return pPic;
        }
        /// <summary>
        /// Wall layout with the x label at x-pixel 275. It is otherwise the same as
        /// EscribeVenas_Pared_X_SI_1_X, including the y, speed and title positions.
        /// </summary>
        private Bitmap EscribeVenas_Pared_X_NO_1_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            // The single & evaluates both comparisons; with plain comparisons the result equals
            // &&. Only when x and y are both positive are numeric labels drawn; otherwise
            // placeholder letters are.
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(795, 120));
 
                // Both branches draw the x value at the same point; they differ only in the
                // spacing after "x =".
                if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
                {
                    g.DrawString("x =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(275, 335));
                }
                else
                {
                    g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(275, 335));
                }
            }
            else
            {
                // Reached when x or y is not positive; e.g. x = 0, y = 0 draws only the letters
                // "y" and "x".
                g.DrawString("y", miFont, br, new Point(880, 120));
                g.DrawString("x", miFont, br, new Point(275, 335));
                // With one of x, y not positive, a positive sum means the other one is positive.
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(700, 150));
                }
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(700, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(700, 300));
            }
            // Drawn last at (15, 485), the bottom line shared by every layout that shows a title;
            // whitespace-only titles are skipped.
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Layout for Lineal_Pared_X_SI_1_X: a wall location with Techo "SI" and RadioCritico "X".
        /// The x label sits at x-pixel 475.
        /// </summary>
        private Bitmap EscribeVenas_Pared_X_SI_1_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(795, 120));
                if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
                {
                    g.DrawString("x =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 335));
                }
                else
                {
                    g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 335));
                }
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(880, 120));
                g.DrawString("x", miFont, br, new Point(475, 335));

                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(700, 150));
                }
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(700, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(700, 300));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Layout for Lineal_Pared_X_SI_1_Xkr, chosen when AjustaDto set RadioCritico to "XKR".
        /// Here no x label is drawn; xkr is shown instead.
        /// </summary>
        private Bitmap EscribeVenas_Pared_X_SI_1_Xkr(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(795, 120));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(870, 120));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(420, 150));
                }
            }
            // Unlike the other values, xkr is drawn without a positivity check, so a zero xkr
            // prints "xkr =0 m".
            g.DrawString("xkr =" + SlotDiffusers.xkr.ToString() + " m", miFont, br, new Point(350, 280));

            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(700, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(700, 300));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Ceiling layout for Vena "B" with RadioCritico "XKR" and XY other than "X+Y". The numeric
        /// y label depends on y alone. Otherwise the sum is shown, e.g. x = 1.5, y = 0 draws "x+y =
        /// 1.5 m" at (200, 150).
        /// </summary>
        private Bitmap EscribeVenas_Techo_B_SI_1_Xkr(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;

            if (SlotDiffusers.y > 0)
            {
                g.DrawString("y = " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(800, 135));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(875, 135));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + (SlotDiffusers.x + SlotDiffusers.y).ToString() + " m", miFont, br, new Point(200, 150));
                }
            }

            // Drawn only when positive; RevisaDatos zeroes xkr whenever atk is zero.
            if (SlotDiffusers.xkr > 0)
            {
                g.DrawString("xkr = " + SlotDiffusers.xkr.ToString() + " m", miFont, br, new Point(550, 280));
            }

            // Speeds go at the left edge (x-pixel 30) in this layout.
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(30, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(30, 300));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Chosen for Vena "B" in two cases: RadioCritico "XKR" with XY "X+Y", or RadioCritico "X"
        /// with an Esquema other than "1".
        /// </summary>
        private Bitmap EscribeVenas_Techo_B_SI_2_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
           
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;

            if (SlotDiffusers.y > 0)
            {
                g.DrawString("y = " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(800, 135));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(875, 135));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    // The sum label sits near the top (550, 50) here, clear of the x label drawn
                    // below at (550, 270).
                    g.DrawString("x+y =  " + (SlotDiffusers.x + SlotDiffusers.y).ToString() + " m", miFont, br, new Point(550, 50));
                }
            }

            // The numeric x label is drawn when x is within a positive xkr, or when x and y are
            // positive and xkr is zero; otherwise the letter. E.g. x = 2, y = 1, xkr = 0 gives "x
            // = 2 m"; x = 4, xkr = 3 fails both tests and gives "x".
            if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
            {
                g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(550, 270));
            }
            else if (SlotDiffusers.x > 0 && SlotDiffusers.y > 0 && SlotDiffusers.xkr == 0)
            {
                g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(550, 270));
            }
            else
            {
                g.DrawString("x", miFont, br, new Point(600, 270));
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(400, 315));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(400, 340));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }


            return pPic;
        }
        /// <summary>
        /// Chosen for Vena "B" with RadioCritico "X" and Esquema "1". The y value and the bare "y"
        /// share the point (875, 135).
        /// </summary>
        private Bitmap EscribeVenas_Techo_B_SI_1_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
           
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;

            if (SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(875, 135));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(875, 135));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + (SlotDiffusers.x + SlotDiffusers.y).ToString() + " m", miFont, br, new Point(700, 50));
                }
            }
            // The x value is never printed in this layout; only the letter is drawn.
            g.DrawString("x ", miFont, br, new Point(210, 340));

            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(30, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(30, 300));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Ceiling layout for Vena "D" with RadioCritico "XKR" when XY is not "X*Y". Unlike the B
        /// version, the numeric y needs both x and y positive.
        /// </summary>
        private Bitmap EscribeVenas_Techo_D_SI_1_Xkr(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;

            if (SlotDiffusers.x > 0 && SlotDiffusers.y > 0)
            {
                g.DrawString("y = " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(800, 135));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(875, 135));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + (SlotDiffusers.x + SlotDiffusers.y).ToString() + " m", miFont, br, new Point(200, 150));
                }
            }
            // xkr sits lower here than in the B layout, at (600, 330).
            if (SlotDiffusers.xkr > 0) { g.DrawString("xkr = " + SlotDiffusers.xkr.ToString() + " m", miFont, br, new Point(600, 330)); }

            if (SlotDiffusers.vmax > 0) { g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(30, 270)); }
            if (SlotDiffusers.vmit > 0) { g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(30, 300)); }
            if (!string.IsNullOrWhiteSpace(_ImgTitle)) { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Chosen for Vena "D" when RadioCritico is "XKR" with XY "X*Y", or RadioCritico "X" with
        /// Esquema other than "1". No placeholder branch exists: the x label always prints its
        /// value, so x = 0 draws "x = 0 m".
        /// </summary>
        private Bitmap EscribeVenas_Techo_D_SI_2_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
           
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;

            if (SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(800, 135));
            }
            if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
            {
                g.DrawString("x =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(550, 275));
            }
            else
            {
                g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(550, 275));
            }


            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(400, 315));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(400, 340));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Chosen for Vena "D" with RadioCritico "X" and Esquema "1". The numeric y goes at the
        /// left (40, 120), but the bare "y" goes at the right (875, 135).
        /// </summary>
        private Bitmap EscribeVenas_Techo_D_SI_1_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
           
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(40, 120));

                if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
                {
                    // The two branches differ in label spacing and sit 5 pixels apart vertically
                    // (335 against 340).
                    g.DrawString("x =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 335));
                }
                else
                {
                    g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 340));
                }

            }
            else
            {
                g.DrawString("y", miFont, br, new Point(875, 135));
                g.DrawString("x ", miFont, br, new Point(720, 295));

                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + (SlotDiffusers.x + SlotDiffusers.y).ToString() + " m", miFont, br, new Point(700, 150));
                }
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(400, 275));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(400, 310));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Layout for Lineal_Techo_L_SI_1_X. The y label and the speeds are on the left side,
        /// unlike the B, D and R layouts.
        /// </summary>
        private Bitmap EscribeVenas_Techo_L_SI_1_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(80, 120));

                if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
                {
                    g.DrawString("x =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 335));
                }
                else
                {
                    g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 340));
                }
            }
            else
            {
                // The bare letters use slightly different points than the numeric labels above,
                // (40, 120) against (80, 120).
                g.DrawString("y", miFont, br, new Point(40, 120));
                g.DrawString("x", miFont, br, new Point(475, 340));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(150, 150));
                }
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(40, 280));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(40, 310));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Layout for Lineal_Techo_L_SI_1_Xkr. The x label is replaced by xkr, drawn with no
        /// positivity check.
        /// </summary>
        private Bitmap EscribeVenas_Techo_L_SI_1_Xkr(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(80, 120));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(40, 120));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(400, 150));
                }
            }
            g.DrawString("xkr =" + SlotDiffusers.xkr.ToString() + " m", miFont, br, new Point(550, 280));

            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(40, 280));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(40, 310));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Layout for Lineal_Techo_R_SI_1_X. Label positions match the wall layout
        /// EscribeVenas_Pared_X_SI_1_X, apart from the x label at y-pixel 340 in its second branch.
        /// </summary>
        private Bitmap EscribeVenas_Techo_R_SI_1_X(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(795, 120));

                if (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x <= SlotDiffusers.xkr)
                {
                    g.DrawString("x =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 335));
                }
                else
                {
                    g.DrawString("x = " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(475, 340));
                }

            }
            else
            {
                g.DrawString("y", miFont, br, new Point(880, 120));
                g.DrawString("x", miFont, br, new Point(475, 340));

                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(700, 150));
                }
            }
            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(700, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(700, 300));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }
        /// <summary>
        /// Layout for Lineal_Techo_R_SI_1_Xkr. It differs from the wall Xkr layout only in where
        /// xkr is written, (250, 280) against (350, 280).
        /// </summary>
        private Bitmap EscribeVenas_Techo_R_SI_1_Xkr(SlotDifusserAirThrowDataDTO SlotDiffusers, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            if (SlotDiffusers.x > 0 & SlotDiffusers.y > 0)
            {
                g.DrawString("y =  " + SlotDiffusers.y.ToString() + " m", miFont, br, new Point(795, 120));
            }
            else
            {
                g.DrawString("y", miFont, br, new Point(870, 120));
                if (SlotDiffusers.x + SlotDiffusers.y > 0)
                {
                    g.DrawString("x+y =  " + SlotDiffusers.x.ToString() + " m", miFont, br, new Point(420, 150));
                }
            }
            g.DrawString("xkr =" + SlotDiffusers.xkr.ToString() + " m", miFont, br, new Point(250, 280));

            if (SlotDiffusers.vmax > 0)
            {
                g.DrawString("Vmax =  " + (SlotDiffusers.vmax).ToString() + " m/s", miFont, br, new Point(700, 270));
            }
            if (SlotDiffusers.vmit > 0)
            {
                g.DrawString("Vmit =  " + (SlotDiffusers.vmit).ToString() + " m/s", miFont, br, new Point(700, 300));
            }
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
            { g.DrawString(_ImgTitle, miFontL, br, new Point(15, 485)); }

            return pPic;
        }

        /// <summary>
        /// Sets TipoVena from Ubicacion, Techo, Vena and the fields AjustaDto derived. It returns
        /// false for "Pared" with Techo other than "SI", or on any exception such as a null string
        /// field. Other combinations that match no branch return true and leave TipoVena as it was.
        /// </summary>
        private bool RevisorVena(SlotDifusserAirThrowDataDTO SlotDiffusers)
        {
            try
             {
                // Ceiling routing needs both the "Techo" location and Techo "SI".
                if (SlotDiffusers.Ubicacion.Equals("Techo") && SlotDiffusers.Techo.Equals("SI"))
                { 
                    if (SlotDiffusers.Vena.Equals("V"))
                    {
                        // E.g. Vertical "Y" with Temperatura "F" gives _Y_F, "Y" with any other
                        // temperature gives _Y_C, and "YH" or "" gives _YH_C.
                        if (SlotDiffusers.Vertical.Equals("Y"))
                        {
                            if (SlotDiffusers.Temperatura.Equals("F")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_V_SI_1_X_Y_F;}
                            else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_V_SI_1_X_Y_C;}
                        }
                        else
                        { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_V_SI_1_X_YH_C; }
                    }
                    else if (SlotDiffusers.Vena.Equals("B"))
                    {
                        // Traced: x = 2, y = 1, xkr = 3 makes AjustaDto set RadioCritico "X" (2 is
                        // not above 3) and Esquema "2", so this branch's else part picks
                        // Lineal_Techo_B_SI_2_X.
                        if (SlotDiffusers.RadioCritico.Equals("XKR"))
                        {
                            if (SlotDiffusers.XY.Equals("X+Y")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_B_SI_2_X; }
                            else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_B_SI_1_Xkr; }
                        }
                        else
                        {
                            if (SlotDiffusers.Esquema.Equals("1")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_B_SI_1_X; }
                            else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_B_SI_2_X; }
                        }
                    }
                    else if (SlotDiffusers.Vena.Equals("D"))
                    {
                        if (SlotDiffusers.RadioCritico.Equals("XKR"))
                        {
                            // The comparison is an exact string match on "X*Y"; any other XY value
                            // picks the 1_Xkr layout.
                            if (SlotDiffusers.XY.Equals("X*Y")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_D_SI_2_X; }
                            else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_D_SI_1_Xkr; }
                        }
                        else
                        {
                            if (SlotDiffusers.Esquema.Equals("1")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_D_SI_1_X; }
                            else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_D_SI_2_X; }
                        }
                    }
                    else if (SlotDiffusers.Vena.Equals("L"))
                    {
                        // For L and R only RadioCritico matters; Esquema and XY are not read.
                        if (SlotDiffusers.RadioCritico.Equals("XKR")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_L_SI_1_Xkr; }
                        else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_L_SI_1_X; }
                    }
                    else if (SlotDiffusers.Vena.Equals("R"))
                    {
                        if (SlotDiffusers.RadioCritico.Equals("XKR")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_R_SI_1_Xkr; }
                        else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Techo_R_SI_1_X; }
                    }
                }
                else if (SlotDiffusers.Ubicacion.Equals("Pared"))
                {
                   // Walls use only RadioCritico once Techo is "SI"; Vena is not consulted.
                   if (SlotDiffusers.Techo.Equals("SI"))
                    {
                        if (SlotDiffusers.RadioCritico.Equals("XKR")) { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Pared_X_SI_1_Xkr; }
                        else { SlotDiffusers.TipoVena = AirThrowSlotDiffuser.Lineal_Pared_X_SI_1_X; }
                    }
                    else { return false; }
                }
            }
            catch (Exception f)
            {
                // Swallowing the exception turns it into a false result, so creaBMP stops instead
                // of failing.
                return false;
            }
            return true;
        }
        /// <summary>
        /// Returns true as soon as any one pairing of positive values is found, and false when none
        /// is or an exception occurs.
        /// </summary>
        private bool RevisorVariables(SlotDifusserAirThrowDataDTO SlotDiffusers)
        {
            try
            {
                if (SlotDiffusers.Vena.Equals("V"))
                {
                    // && binds tighter than ||, so this reads (yh > 0 && ath > 0) || (y > 0 && ath
                    // > 0); ath must be positive either way. E.g. y = 2, ath = 1 passes.
                    if (SlotDiffusers.yh > 0 && SlotDiffusers.ath > 0 || SlotDiffusers.y > 0 && SlotDiffusers.ath > 0)
                    {
                        return true;
                    }
                }
                // These checks apply to every Vena, including "V" when the test above failed. E.g.
                // x = 0, y = 0, xkr = 2, atk = 1.5 passes on the third check; all zeros fail every
                // check.
                if (SlotDiffusers.x + SlotDiffusers.y > 0 && SlotDiffusers.xkr > 0) { return true; }
                if (SlotDiffusers.x + SlotDiffusers.y > 0 && SlotDiffusers.vmax > 0) { return true; }
                if (SlotDiffusers.xkr > 0 && SlotDiffusers.atk > 0) { return true; }
            }
            catch (Exception e)
            {
                // E.g. a null Vena throws on Equals and ends here as false, which ValidarDatos
                // reports as "Var Error".
                return false;
            }

            return false;
        }
        /// <summary>
        /// Derives RadioCritico, Vertical and Esquema from the numbers. Exceptions are swallowed,
        /// so fields already set before the failure keep their new values.
        /// </summary>
        private void AjustaDto(SlotDifusserAirThrowDataDTO SlotDiffusers)
        {
            try
            {
                // With x positive, "XKR" needs a positive xkr that x exceeds: x = 4, xkr = 3 gives
                // "XKR"; x = 3, xkr = 3 gives "X". With x not positive, "XKR" needs both atk and
                // xkr positive.
                if (SlotDiffusers.x > 0) { SlotDiffusers.RadioCritico = (SlotDiffusers.x > 0 && SlotDiffusers.xkr > 0 && SlotDiffusers.x > SlotDiffusers.xkr) ? "XKR" : "X"; }
                else { SlotDiffusers.RadioCritico = (SlotDiffusers.atk > 0 && SlotDiffusers.xkr > 0) ? "XKR" : "X"; }

                // y takes priority: y = 0, yh = 1.2 gives "YH"; both zero gives an empty string,
                // which RevisorVena treats like "YH".
                SlotDiffusers.Vertical = SlotDiffusers.y > 0 ? "Y" : SlotDiffusers.yh > 0 ? "YH" : "";
                // Overwrites the "1" that objTodto set. E.g. "Techo", x = 2, y = 1, xkr = 0 gives
                // RadioCritico "X" and Esquema "2"; any wall location stays "1".
                SlotDiffusers.Esquema = (SlotDiffusers.Ubicacion.Equals("Techo") && SlotDiffusers.RadioCritico.Equals("X") && SlotDiffusers.x > 0
                    && SlotDiffusers.y> 0) ? "2" : "1";
            }
            catch (Exception e)
            {
            }
        }
        /// <summary>
        /// TipoVena must already be set by RevisorVena. The resource name is the string
        /// ToDescriptionStringSlotDiffuser returns for it, and creaBMP disposes the returned
        /// bitmap.
        /// </summary>
        private Bitmap ImgFondo(SlotDifusserAirThrowDataDTO SlotDiffusers)
        {
            return (Bitmap)rm.GetObject(SlotDiffusers.TipoVena.ToDescriptionStringSlotDiffuser());

        }

        /// <summary>
        /// Builds a fresh DTO for the family in KeyFamily and passes every recognised family
        /// through RevisaDatos. Unrecognised families, including a null KeyFamily, return null.
        /// </summary>
        private SlotDifusserAirThrowDataDTO objTodto(Difusor_DTO df)
        {
            SlotDifusserAirThrowDataDTO  miDto = new SlotDifusserAirThrowDataDTO();
            switch (KeyFamily)
            {
                // Any LAMAS other than "V" becomes "L", so COMBIDSC can only reach the V or L
                // layouts.
                case "COMBIDSC":
                    miDto = new SlotDifusserAirThrowDataDTO()
                    {
                        Producto = "Lineal",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = df.LAMAS.Equals("V") ? "V" : "L",
                        Temperatura = df.LAMAS.Equals("V") ? df.TEMPERATURA : "",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "XY",
                        x = df.X,
                        y = df.Y,
                        vmax = df.VMAX,
                        vmit = df.VMIT,
                        xkr = df.XKR,
                        atk = df.ATOK,
                        yh = df.YH,
                        ath = df.ATOH,
                        tv = df.TV
                    };
                    return RevisaDatos(miDto);
                // These families keep LAMAS as Vena unchanged; Temperatura is copied only for "V"
                // and blank otherwise.
                case "DSC":
                case "DSCP":
                case "DSCU":
                case "DSCPL":
                    miDto = new SlotDifusserAirThrowDataDTO()
                    {
                        Producto = "Lineal",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = df.LAMAS,
                        Temperatura = df.LAMAS.Equals("V") ? df.TEMPERATURA : "",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "XY",
                        x = df.X,
                        y = df.Y,
                        vmax = df.VMAX,
                        vmit = df.VMIT,
                        xkr = df.XKR,
                        atk = df.ATOK,
                        yh = df.YH,
                        ath = df.ATOH,
                        tv = df.TV
                    };
                    return RevisaDatos(miDto);
                // XY "X+Y" is what lets RevisorVena's B branch pick Lineal_Techo_B_SI_2_X when
                // RadioCritico is "XKR".
                case "DSCL":
                case "DSCXL":
                case "DSCXLS":
                    miDto = new SlotDifusserAirThrowDataDTO()
                    {
                        Producto = "Lineal",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = df.LAMAS,
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = df.X,
                        y = df.Y,
                        vmax = df.VMAX,
                        vmit = df.VMIT,
                        xkr = df.XKR,
                        atk = df.ATOK,
                        yh = df.YH,
                        ath = df.ATOH,
                        tv = df.TV
                    };
                    return RevisaDatos(miDto);
                // Same as the DSC mapping except Temperatura is not assigned.
                case "DSX":
                    miDto = new SlotDifusserAirThrowDataDTO()
                    {
                        Producto = "Lineal",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = df.LAMAS,
                        Techo = "SI",
                        Esquema = "1",
                        XY = "XY",
                        x = df.X,
                        y = df.Y,
                        vmax = df.VMAX,
                        vmit = df.VMIT,
                        xkr = df.XKR,
                        atk = df.ATOK,
                        yh = df.YH,
                        ath = df.ATOH,
                        tv = df.TV
                    };
                    return RevisaDatos(miDto);
                // DSXW is the only family here mapped to a wall location; DSXL stays on the
                // ceiling.
                case "DSXL":
                case "DSXW":
                    miDto = new SlotDifusserAirThrowDataDTO()
                    {
                        Producto = "Lineal",
                        Codigo = KeyFamily,
                        Ubicacion = KeyFamily.Equals("DSXW") ? "Pared" : "Techo",
                        Vena = df.LAMAS,
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = df.X,
                        y = df.Y,
                        vmax = df.VMAX,
                        vmit = df.VMIT,
                        xkr = df.XKR,
                        atk = df.ATOK,
                        yh = df.YH,
                        ath = df.ATOH,
                        tv = df.TV
                    };
                    return RevisaDatos(miDto);
                // The only family taking Techo from the source; yh and ath are forced to 0, so
                // RevisaDatos also zeroes tv.
                case "LWD":
                    miDto = new SlotDifusserAirThrowDataDTO()
                    {
                        Producto = "Lineal",
                        Codigo = KeyFamily,
                        Ubicacion = "Pared",
                        Vena = df.LAMAS,
                        Techo = df.TECHO,
                        Esquema = "1",
                        XY = "X+Y",
                        x = df.X,
                        y = df.Y,
                        vmax = df.VMAX,
                        vmit = df.VMIT,
                        xkr = df.XKR,
                        atk = df.ATOK,
                        yh = 0,
                        ath = 0,
                        tv = df.TV
                    };
                    return RevisaDatos(miDto);
                default:
                    return null;

            }
        }
        /// <summary>
        /// Zeroes value groups that are incomplete for the family in Codigo, then applies the
        /// shared xkr rules. The order matters, because the final check compares x against an xkr
        /// that may just have been cleared. It returns the same object it was given.
        /// </summary>
        private SlotDifusserAirThrowDataDTO RevisaDatos(SlotDifusserAirThrowDataDTO df)
        {
            switch (df.Codigo)
            {
                case "DSX":
                    // E.g. x = 5, y = 0 clears x, y, vmax and vmit, while yh, ath and tv are
                    // judged separately below.
                    if (df.x.Equals(0) || df.y.Equals(0))
                    {
                        df.x = 0;
                        df.y = 0;
                        df.vmax = 0;
                        df.vmit = 0;
                    }
                    if (df.yh.Equals(0) || df.ath.Equals(0))
                    {
                        df.yh = 0;
                        df.ath = 0;
                        df.tv = 0;
                    }
                    break;
                case "DSC":
                case "COMBIDSC":
                case "DSCP":
                case "DSCU":
                case "DSCPL":
                    if (df.Vena.Equals("V"))
                    {
                        // For Vena "V", a zero y or ath clears everything except xkr and atk. E.g.
                        // y = 0, ath = 1 clears all of them.
                        if (df.y.Equals(0) || df.ath.Equals(0))
                        {

                            df.x = 0;
                            df.y = 0;
                            df.vmax = 0;
                            df.vmit = 0;
                            df.yh = 0;
                            df.ath = 0;
                            df.tv = 0;
                        }
                    }
                    else
                    {
                        if (df.x.Equals(0) || df.y.Equals(0))
                        {
                            df.x = 0;
                            df.y = 0;
                            df.vmax = 0;
                            df.vmit = 0;
                        }

                        if (df.yh.Equals(0) || df.ath.Equals(0))
                        {
                            df.yh = 0;
                            df.ath = 0;
                            df.tv = 0;
                        }
                    }
                    break;
                case "LWD":
                case "DSCL":
                case "DSXL":
                case "DSXW":
                case "DSCXL":
                case "DSCXLS":
                    // These families need only x. E.g. x = 0, y = 3 clears y as well, along with
                    // the speeds.
                    if (df.x.Equals(0))
                    {
                        df.x = 0;
                        df.y = 0;
                        df.vmax = 0;
                        df.vmit = 0;
                    }
                    // Speeds are dropped when x exceeds a positive xkr; e.g. x = 4, y = 1, xkr = 3
                    // clears vmax and vmit.
                    if (df.x + df.y > 0 && df.xkr > 0 && df.x > df.xkr)
                    {
                        df.vmax = 0;
                        df.vmit = 0;
                    }
                    if (df.yh.Equals(0) || df.ath.Equals(0))
                    {
                        df.yh = 0;
                        df.ath = 0;
                        df.tv = 0;
                    }
                    break;
            }
            // xkr and atk survive only as a pair: xkr = 2, atk = 0 clears both. So x = 4, xkr = 3,
            // atk = 0 ends with xkr = 0 and skips the block below.
            if (df.xkr.Equals(0) || df.atk.Equals(0))
            {
                df.xkr = 0;
                df.atk = 0;
            }
            if (!df.x.Equals(0))
            {
                // E.g. x = 4, xkr = 3, atk = 1 zeroes vmax, vmit, yh, ath, atk and tv, keeps x and
                // xkr, and sets xxkr. AjustaDto then sets RadioCritico "XKR", and RevisorVariables
                // still passes through x + y > 0 with xkr > 0.
                if (!df.xkr.Equals(0) && df.x > df.xkr)
                {
                    df.vmax = 0;
                    df.vmit = 0;
                    df.yh = 0;
                    df.ath = 0;
                    df.atk = 0;
                    df.tv = 0;
                    xxkr = true;
                }
            }


            return df;
        }
    }
}
