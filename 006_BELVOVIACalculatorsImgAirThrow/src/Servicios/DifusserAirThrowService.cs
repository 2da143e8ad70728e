/*
 * Builds a PNG diagram of a ceiling diffuser's air throw by writing measured values onto a
 * background picture chosen from embedded resources. Set KeyFamily first, then DifusserDto, which
 * maps the incoming DTO through objTodto and RevisaDatos into DifusserAirThrow; then set picSize,
 * Frame and ImgTitle and call creaBMP. creaBMP runs ValidarDatos, which also runs AjustaDto to
 * derive RadioCritico and Esquema. RevisorVena then turns those fields into TipoVena, which picks
 * both the background in ImgFondo and the EscribeVenas_ method that writes the labels. Each step
 * mutates the same DifusserAirThrow record in place, so this order is required; the result lands
 * in MiImageStream and MiImageBytes.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Resources;
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using AirThrowDiffuser = BELVOVIA.Calculators.ImgAirThrow.Enums.AirThrowDiffuser;
using BELVOVIA.Calculators.ImgAirThrow.Extension;
using SLDTO = BELVOVIA.Calculators.SLDTO;


namespace BELVOVIA.Calculators.ImgAirThrow.Servicios
{
    /// <summary>
    /// One instance holds one working record, one output stream and the drawing settings. Every
    /// creaBMP call on the same instance reuses them.
    /// </summary>
    public class DifusserAirThrowService : IDifusserAirThrowService
    {
        //Declaramos la Fuente utilizada para la impresion de Datos
        Color blackMe = Color.FromArgb(32, 32, 32);
        /// <summary>
        /// Used only for the title line, which is drawn at (15,485).
        /// </summary>
        Font miFontL = new Font("Segoe UI variable", 24, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
        /// <summary>
        /// Regular font for every value label and axis letter in the EscribeVenas_ methods.
        /// </summary>
        Font miFont = new Font("Segoe UI variable", 20, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
        Font miFontBold = new Font("Segoe UI variable", 20, FontStyle.Bold, GraphicsUnit.Point, Convert.ToByte(0));
        /// <summary>
        /// Stays empty unless ImgTitle is set. An empty or whitespace title is skipped by every
        /// layout that draws titles; the V_SI_1_X_C and V_NO_1_X layouts never draw it.
        /// </summary>
        private string _ImgTitle = ""; //Información Superior de la imagen
        //Recurso que contiene los diferentes tipos de imagenes disponibles
        ResourceManager rm = new ResourceManager(
            "BELVOVIA.Calculators.ImgAirThrow.Servicios.Diffusers.DifusserAirThrowResources",
            System.Reflection.Assembly.GetExecutingAssembly());
        public DifusserAirThrowService()
        {
            // Created once and reused. creaBMP empties it before each write, so it only ever holds
            // the latest image.
            MiImageStream = new MemoryStream();
        }
        #region Property

        /// <summary>
        /// Propiedades para la configuración de la imagen
        /// </summary>
        public string ImgTitle
        {
            // Caps the title at 120 characters: a 150-character value keeps its first 120, and a
            // 40-character value is stored unchanged.
            set { _ImgTitle = value.Length > 120 ? value.Substring(0, 120) : value; }
        }
        /// <summary>
        /// The background is scaled to this size, but every label uses fixed pixel coordinates that
        /// do not scale with it. Width and height must both be positive for the Bitmap constructor
        /// in creaBMP.
        /// </summary>
        public Size picSize { get; set; }
        /// <summary>
        /// When true, creaBMP draws a one-pixel dark gray border around the finished picture.
        /// </summary>
        public bool Frame { get; set; }
        /// <summary>
        /// Propiedades para la manipulación de la informaciòn
        /// </summary>
        public string KeyFamily { get; set; }
        /// <summary>
        /// The working record shared by every step. ValidarDatos, AjustaDto and RevisorVena write
        /// RadioCritico, Esquema and TipoVena into it. Assigning it directly skips objTodto and
        /// RevisaDatos.
        /// </summary>
        public DifusserAirThrowDataDTO DifusserAirThrow { get; set; }
        public SLDTO.DIF.Difusor_DTO DifusserDto
        {
            // objTodto reads KeyFamily at the moment of assignment, so KeyFamily must already hold
            // the family. For an unrecognised family the record becomes null, and ValidarDatos
            // then reports that no values were given.
            set { DifusserAirThrow = objTodto(value); }
        }

        /// <summary>
        /// Imagen generada
        /// </summary>
        public MemoryStream MiImageStream { get; private set; }
        /// <summary>
        /// Byte copy of the PNG from the last successful creaBMP call. It is null until one
        /// succeeds.
        /// </summary>
        public byte[] MiImageBytes { get; private set; }
        #endregion

        //bool x > xkr1
        public bool xxkr { get; set; }


        #region Metodos/Funciones/Procedimientos
        #region Metodos Produccion  ===================================================================

        /// <summary>
        /// Returns an empty string when the record is acceptable; otherwise it returns the
        /// concatenated messages. It also runs AjustaDto on the record, so RadioCritico and Esquema
        /// are set as a side effect even when errors are reported.
        /// </summary>
        public string ValidarDatos()
        {
            // Messages are appended without separators, so several failures produce one run-on
            // string.
            string MyReturn = "";
            // The only check that returns early; the others accumulate.
            if (DifusserAirThrow == null)
                return "No se han proporcionado valores. ";
            //Controles
            if (!"Techo".Contains(DifusserAirThrow.Ubicacion))
                MyReturn += "Ubicacion <> Techo";
            // These are substring tests on a fixed list, not exact matches: "Z1" and "A" pass, and
            // so would "Z" or "B,X". The Techo list admits "XX", which DQJSL and 4DE set for
            // vertical louvres. A null in Ubicacion, Vena or Techo makes Contains throw
            // ArgumentNullException, which is not caught here.
            if (!"V,A,B,X,Z1".Contains(DifusserAirThrow.Vena))
                MyReturn += "Vena <> V,A,B ";
            if (!"SI,NO,XX".Contains(DifusserAirThrow.Techo))
                MyReturn += "Techo <> SI,NO";
            // Must run before RevisorVariables and before RevisorVena, which both depend on the
            // cleaned fields. AjustaDto also supplies RadioCritico and Esquema, which RevisorVena
            // reads.
            AjustaDto(DifusserAirThrow);
            // Adds "Var Error" when none of the value combinations that RevisorVariables accepts
            // is present.
            if (!RevisorVariables(DifusserAirThrow))
                MyReturn += "Var Error";
            return MyReturn;
        }
        /// <summary>
        /// Does nothing when validation fails or no layout matches. In that case MiImageStream and
        /// MiImageBytes keep whatever an earlier successful call left.
        /// </summary>
        public void creaBMP()
        {
            // Must come first: it runs AjustaDto, whose RadioCritico and Esquema decide the
            // TipoVena that RevisorVena assigns next.
            var errorData = ValidarDatos();
            // Because of short-circuit evaluation, RevisorVena runs only on a non-null, valid
            // record. A false result, for example a Z1 or X layout with Techo "NO", skips drawing.
            if (string.IsNullOrEmpty(errorData) && RevisorVena(DifusserAirThrow))
            {
                using Bitmap fondo = ImgFondo(DifusserAirThrow);
                // The resource bitmap is scaled into a new picSize bitmap. The scaled copy is the
                // one drawn on and saved; the resource copy is released by the using above.
                Bitmap MyPicTempDibujo = new Bitmap(fondo, picSize.Width, picSize.Height);
                // Each drawing method returns the same bitmap it receives, so the reassignment
                // leaves the reference unchanged. A TipoVena not listed here leaves the scaled
                // background without labels.
                switch (DifusserAirThrow.TipoVena)
                {
                    case AirThrowDiffuser.Difusor_Techo_V_SI_1_X_C:
                        MyPicTempDibujo = EscribeVenas_Techo_V_SI_1_X_C(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_V_SI_1_X_F:
                        MyPicTempDibujo = EscribeVenas_Techo_V_SI_1_X_F(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_V_NO_1_X:
                        MyPicTempDibujo = EscribeVenas_Techo_V_NO_1_X(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_X_SI_1_X:
                        MyPicTempDibujo = EscribeVenas_Techo_X_SI_1_X(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_X_SI_1_Xkr:
                        MyPicTempDibujo = EscribeVenas_Techo_X_SI_1_Xkr(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_X_SI_2_X:
                        MyPicTempDibujo = EscribeVenas_Techo_X_SI_2_X(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_Z1_SI_1_X:
                        MyPicTempDibujo = EscribeVenas_Techo_Z1_SI_1_X(DifusserAirThrow, MyPicTempDibujo);
                        break;
                    case AirThrowDiffuser.Difusor_Techo_Z1_SI_1_Xkr:
                        MyPicTempDibujo = EscribeVenas_Techo_Z1_SI_1_Xkr(DifusserAirThrow, MyPicTempDibujo);
                        break;
                }
                // A second Graphics object is opened after the layout method has disposed its own,
                // so the frame is drawn on top of the labels.
                Graphics g = Graphics.FromImage(MyPicTempDibujo);
                


                // Width and height are reduced by one because DrawRectangle covers one pixel more
                // than its size. On an 800×600 picture the border runs from 0 to 799 and from 0 to
                // 599, so the right and bottom edges stay inside the bitmap.
                if (Frame)
                    g.DrawRectangle(Pens.DarkGray, 0, 0, picSize.Width - 1, picSize.Height - 1);

                g.Dispose();
                // Truncates the previous image so that a shorter PNG does not leave old trailing
                // bytes in the reused stream.
                MiImageStream.SetLength(0);
                MyPicTempDibujo.Save(MiImageStream, System.Drawing.Imaging.ImageFormat.Png);
                // Rewinds the stream so callers reading MiImageStream start at the PNG header.
                MiImageStream.Seek(0, SeekOrigin.Begin);
                // ToArray copies the whole stream content regardless of the current position.
                MiImageBytes = MiImageStream.ToArray();
                MyPicTempDibujo.Dispose();

            }
        }
        #endregion

        #region Metodos imagenes dibuja la imagen

        /// <summary>
        /// Writes only the Yh label, at (90,140) and only when yh is positive. Numbers use the
        /// current culture's ToString, so the decimal separator follows the thread culture.
        /// </summary>
        private Bitmap EscribeVenas_Techo_V_SI_1_X_C(DifusserAirThrowDataDTO Difusser, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            if (Difusser.yh > 0)
                g.DrawString($"Yh =  {Difusser.yh.ToString()} m", miFont, br,
                            new Point(90, 140));

            // Returns the same bitmap it drew on; creaBMP depends on this to keep its reference.
            return pPic;
        }
        /// <summary>
        /// Produces the same output as the V_SI_1_X_C layout. Only the background picked by
        /// TipoVena differs.
        /// </summary>
        private Bitmap EscribeVenas_Techo_V_NO_1_X(DifusserAirThrowDataDTO Difusser, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            if (Difusser.yh > 0)
                g.DrawString($"Yh =  {Difusser.yh.ToString()} m", miFont, br,
                            new Point(90, 140));
            return pPic;
        }
        /// <summary>
        /// Layout for a vertical jet with Temperatura "F": the summed throw at the top, fixed axis
        /// letters, and velocity values at the lower right.
        /// </summary>
        private Bitmap EscribeVenas_Techo_V_SI_1_X_F(DifusserAirThrowDataDTO Difusser, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            // Shows the combined throw. With x=2.5 and y=1.5 it prints "x+y =  4 m", and it is
            // omitted when the sum is not positive.
            if ((Difusser.x + Difusser.y) > 0)
                g.DrawString($"x+y =  {(Difusser.x + Difusser.y).ToString()} m", miFont, br,
                             new Point(275, 100));

            // The axis letters x and y are always printed as plain letters in this layout, even
            // when the values are known.
            g.DrawString($"x ", miFont, br,
                         new Point(550, 475));
            g.DrawString($"y", miFont, br,
                         new Point(650, 275));
            // Velocities print only when positive. RevisaDatos zeroes them when x is zero, or when
            // x exceeds a nonzero xkr.
            if (Difusser.vmax > 0)
                g.DrawString($"Vmax =  {Difusser.vmax.ToString()} m/s", miFont, br,
                             new Point(660, 475));
            if (Difusser.vmit > 0)
                g.DrawString($"Vmit =  {Difusser.vmit.ToString()} m/s", miFont, br,
                             new Point(660, 500));
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
                g.DrawString($"{_ImgTitle}", miFontL, br, new Point(15, 485));
            return pPic;
        }
        /// <summary>
        /// Layout for a one-way throw below the critical radius: the summed throw, the x and y
        /// axes, and the velocities at the left.
        /// </summary>
        private Bitmap EscribeVenas_Techo_X_SI_1_X(DifusserAirThrowDataDTO Difusser, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            if ((Difusser.x + Difusser.y) > 0)
                g.DrawString($"x+y =  {(Difusser.x + Difusser.y).ToString()} m", miFont, br,
                             new Point(700, 200));

            // The x value appears only when x lies within a positive xkr. With x=3 and xkr=4 it
            // prints "x =  3 m"; with xkr=0 or x=5 only the plain letter "x" is drawn.
            if ((Difusser.x > 0) && (Difusser.xkr > 0) && (Difusser.x <= Difusser.xkr))
                g.DrawString($"x =  {Difusser.x.ToString()} m", miFont, br,
                             new Point(720, 295));
            else
                g.DrawString($"x ", miFont, br,
                             new Point(720, 295));

            g.DrawString($"y", miFont, br,
                         new Point(875, 135));
            if (Difusser.vmax > 0)
                g.DrawString($"Vmax =  {Difusser.vmax.ToString()} m/s", miFont, br,
                             new Point(30, 270));
            if (Difusser.vmit > 0)
                g.DrawString($"Vmit =  {Difusser.vmit.ToString()} m/s", miFont, br,
                             new Point(30, 300));
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
                g.DrawString($"{_ImgTitle}", miFontL, br, new Point(15, 485));
            return pPic;
        }
        /// <summary>
        /// Layout for a throw that reaches the critical radius xkr. When both x and y are known, y
        /// is labelled with its value; otherwise the sum labels the path.
        /// </summary>
        private Bitmap EscribeVenas_Techo_X_SI_1_Xkr(DifusserAirThrowDataDTO Difusser, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            // Both x and y must be positive for the y value to show. With x=0 and y=2 the else
            // branch prints a plain "y" and "x+y =  2 m" at (200,100).
            if (Difusser.x > 0 && Difusser.y > 0)
            {
                g.DrawString($"y = {Difusser.y.ToString()} m", miFont, br,
                             new Point(800, 135));
            }
            else
            {
                g.DrawString($"y", miFont, br,
                             new Point(875, 135));
                if ((Difusser.x + Difusser.y) > 0)
                    g.DrawString($"x+y =  {(Difusser.x + Difusser.y).ToString()} m", miFont, br,
                                 new Point(200, 100));
            }
            // xkr is printed only when positive. RevisaDatos clears xkr to zero whenever atk is
            // zero.
            if (Difusser.xkr > 0)
                g.DrawString($"xkr = {Difusser.xkr.ToString()} m", miFont, br,
                             new Point(550, 280));


            if (Difusser.vmax > 0)
                g.DrawString($"Vmax =  {Difusser.vmax.ToString()} m/s", miFont, br,
                             new Point(30, 270));
            if (Difusser.vmit > 0)
                g.DrawString($"Vmit =  {Difusser.vmit.ToString()} m/s", miFont, br,
                             new Point(30, 300));

            if (!string.IsNullOrWhiteSpace(_ImgTitle))
                g.DrawString($"{_ImgTitle}", miFontL, br, new Point(15, 485));

            return pPic;
        }
        /// <summary>
        /// Two-way layout, used when Esquema is not "1", or when RadioCritico is "XKR" and XY is
        /// "X+Y". Which x label appears depends on XY and on xkr.
        /// </summary>
        private Bitmap EscribeVenas_Techo_X_SI_2_X(DifusserAirThrowDataDTO Difusser, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            // The sum label requires XY exactly "X+Y". Families that set "XY" never show it here.
            if (Difusser.XY.Equals("X+Y") && (Difusser.x + Difusser.y) > 0)
                g.DrawString($"x+y =  {(Difusser.x + Difusser.y).ToString()} m", miFont, br,
                             new Point(550, 50));

            
            // A positive y prints with its value at (800,135); otherwise a plain letter is drawn
            // slightly to the right at (850,135).
            if (Difusser.y > 0)
            {
                g.DrawString($"y =  {Difusser.y.ToString()} m", miFont, br,
                             new Point(800, 135));
            }
            else
            {
                g.DrawString($"y", miFont, br, new Point(850, 135));
            }
                      
            // First matching branch wins. With XY "X+Y" and any positive sum, only the letter "x"
            // is drawn. With XY "XY", x=2, y=1 and xkr=0 the value prints. With xkr=3 and x=2 the
            // value prints through the third branch. With xkr=3 and x=5 no x label is drawn.
            if (Difusser.XY.Equals("X+Y") && (Difusser.x + Difusser.y) > 0)
                g.DrawString($"x", miFont, br,
                             new Point(600, 265));
            else if (Difusser.x > 0 && Difusser.y >0 && Difusser.xkr == 0)
                g.DrawString($"x = {Difusser.x.ToString()} m", miFont, br,
                             new Point(575, 265));

            else if ((Difusser.x > 0) && (Difusser.xkr > 0) && (Difusser.x <= Difusser.xkr))
                g.DrawString($"x =  {Difusser.x.ToString()} m", miFont, br,
                             new Point(575, 265));

            // Velocity labels sit at the center bottom in this layout, unlike the side positions
            // in the other layouts.
            if (Difusser.vmax > 0)
                g.DrawString($"Vmax =  {Difusser.vmax.ToString()} m/s", miFont, br,
                             new Point(400, 325));
            if (Difusser.vmit > 0)
                g.DrawString($"Vmit =  {Difusser.vmit.ToString()} m/s", miFont, br,
                             new Point(400, 350));
            
            
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
                g.DrawString($"{_ImgTitle}", miFontL, br, new Point(15, 485));

            return pPic;
        }
        /// <summary>
        /// Z1 layout below the critical radius, with y on the right, x near the center, and
        /// velocities at (700,270) and (700,300).
        /// </summary>
        private Bitmap EscribeVenas_Techo_Z1_SI_1_X(DifusserAirThrowDataDTO Diffusers, Bitmap pPic)
        {
            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            // Uses the non-short-circuit &, which evaluates both comparisons; on booleans the
            // result equals &&.
            if (Diffusers.x > 0 & Diffusers.y > 0)
            {
                g.DrawString($"y =  {Diffusers.y.ToString()} m", miFont, br,
                            new Point(795, 120));
                // Both branches print the x value, but a value within xkr is drawn at y=335 with
                // two spaces after "=". Otherwise it is drawn at y=340 with one space.
                if ((Diffusers.x > 0) && (Diffusers.xkr > 0) && (Diffusers.x <= Diffusers.xkr))
                    g.DrawString($"x =  {Diffusers.x.ToString()} m", miFont, br,
                                 new Point(475, 335));
                else
                    g.DrawString($"x = {Diffusers.x.ToString()} m", miFont, br,
                                 new Point(475, 340));
            }
            else
            {
                g.DrawString($"y", miFont, br,
                             new Point(880, 120));

                // Here the x value appears only within a positive xkr. Otherwise the plain letter
                // is drawn, for example when x=0.
                if ((Diffusers.x > 0) && (Diffusers.xkr > 0) && (Diffusers.x <= Diffusers.xkr))
                    g.DrawString($"x =  {Diffusers.x.ToString()} m", miFont, br,
                                 new Point(475, 335));
                else
                    g.DrawString($"x", miFont, br,
                                 new Point(475, 340));

                // The sum is drawn only in this branch, that is, when x or y is not positive.
                if ((Diffusers.x + Diffusers.y) > 0)
                    g.DrawString($"x+y =  {(Diffusers.x + Diffusers.y).ToString()} m", miFont, br,
                                 new Point(700, 150));
            }
            
            if (Diffusers.vmax > 0)
                g.DrawString($"Vmax =  {Diffusers.vmax.ToString()} m/s", miFont, br,
                             new Point(700, 270));
            if (Diffusers.vmit > 0)
                g.DrawString($"Vmit =  {Diffusers.vmit.ToString()} m/s", miFont, br,
                             new Point(700, 300));
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
                g.DrawString($"{_ImgTitle}", miFontL, br, new Point(15, 485));

            return pPic;
        }
        /// <summary>
        /// Z1 layout at the critical radius: the y value or the summed throw, plus an xkr label.
        /// </summary>
        private Bitmap EscribeVenas_Techo_Z1_SI_1_Xkr(DifusserAirThrowDataDTO Diffusers, Bitmap pPic)
        {

            using Graphics g = Graphics.FromImage(pPic);
            using SolidBrush br = new SolidBrush(blackMe);
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            // Non-short-circuit &, equivalent to && for these bool operands.
            if (Diffusers.x > 0 & Diffusers.y > 0)
            {
                g.DrawString($"y =  {Diffusers.y.ToString()} m", miFont, br,
                            new Point(795, 120));
            }
            else
            {
                g.DrawString($"y", miFont, br,
                             new Point(870, 120));
                if ((Diffusers.x + Diffusers.y) > 0)
                    g.DrawString($"x+y =  {(Diffusers.x + Diffusers.y).ToString()} m", miFont, br,
                                 new Point(420, 150));
            }

            // Drawn unconditionally, so a zero xkr prints "xkr =0 m". The concatenation produces
            // no space after "=".
            g.DrawString($"xkr =" + Diffusers.xkr.ToString() + " m", miFont, br,
                         new Point(250, 280));

            



            if (Diffusers.vmax > 0)
                g.DrawString($"Vmax =  {Diffusers.vmax.ToString()} m/s", miFont, br,
                             new Point(700, 270));
            if (Diffusers.vmit > 0)
                g.DrawString($"Vmit =  {Diffusers.vmit.ToString()} m/s", miFont, br,
                             new Point(700, 300));
            if (!string.IsNullOrWhiteSpace(_ImgTitle))
                g.DrawString($"{_ImgTitle}", miFontL, br, new Point(15, 485));

            return pPic;
        }

        #endregion
        #region Metodos de validación y Ajustes
        /// <summary>
        /// Maps the adjusted DTO to one TipoVena, which selects both the background image and the
        /// drawing method. Returns false for layouts with no image (Z1, A, B or X without a
        /// ceiling). Returns false on any exception, such as a null field that objTodto did not
        /// fill.
        /// </summary>
        private bool RevisorVena(DifusserAirThrowDataDTO Difusser)
        {
            // Any exception, such as a null RadioCritico, XY, Esquema or Temperatura when its
            // branch is read, is swallowed and reported as false. When Ubicacion is not exactly
            // "Techo", no branch runs, TipoVena keeps its current value, and true is returned.
            try
            {
                //"Es Decir Piso o Techo"
                if (Difusser.Ubicacion.Equals("Techo"))
                {
                    //Vena V  Dispersión Vertical
                    if (Difusser.Vena.Equals("V"))
                    {
                        // Techo "NO" wins over temperature. Any value other than "NO", including
                        // "XX", falls through to the Temperatura test, where only "F" selects the
                        // F layout and everything else gets the C layout.
                        if (Difusser.Techo.Equals("NO"))
                            Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_V_NO_1_X;
                        else if (Difusser.Temperatura.Equals("F"))
                            Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_V_SI_1_X_F;
                        else
                            Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_V_SI_1_X_C;

                    }
                    //Vena es Z1 es Difusor Izquierda a Derecha
                    else if (Difusser.Vena.Equals("Z1"))
                    {
                        // Z1 throws exist only with a ceiling. Returning false makes creaBMP skip
                        // drawing.
                        if (Difusser.Techo.Equals("NO"))
                            return false;
                        else
                        {
                            // RadioCritico comes from AjustaDto. "XKR" means the throw reaches
                            // xkr.
                            if (Difusser.RadioCritico.Equals("XKR"))
                                Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_Z1_SI_1_Xkr;
                            else
                                Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_Z1_SI_1_X;
                        }
                    }
                    //Vena es como A y B 
                    else
                    {
                        // Any Vena other than V or Z1, such as X, A or B, ends up in this branch.
                        if (Difusser.Techo.Equals("NO"))
                            return false;
                        else
                        {
                            //Si Radio Critico x ó y > xkr y Esquema =1 Caso que es Dirigido a una esquina
                            if(Difusser.RadioCritico.Equals("XKR"))
                            {
                                // At the critical radius, XY picks the layout: families with "X+Y"
                                // get the two-way X_SI_2_X picture, and those with "XY" get
                                // X_SI_1_Xkr. For example, DO with x=5 and xkr=4 gets X_SI_1_Xkr.
                                if (Difusser.XY.Equals("X+Y"))
                                    Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_X_SI_2_X;
                                else
                                    Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_X_SI_1_Xkr;
                            }  
                            else
                            {
                                // Below the critical radius, Esquema decides. AjustaDto sets it to
                                // "2" whenever x is positive on the ceiling, so X_SI_1_X is
                                // reached only when x is not positive.
                                if (Difusser.Esquema.Equals("1"))
                                    Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_X_SI_1_X;
                                else
                                    Difusser.TipoVena = AirThrowDiffuser.Difusor_Techo_X_SI_2_X;
                            }
                        }
                    }
                }
                // True means TipoVena is set. The V, Z1 and X branches each assign one value
                // before reaching here.
                return true;
            }
            catch (Exception Exc)
            {
                // Exceptions map to false, so creaBMP draws nothing rather than failing.
                return false;
            }
        }
        /// <summary>
        /// Checks that the record carries at least one usable set of measurements for some layout.
        /// Exceptions, such as a null Vena, return false.
        /// </summary>
        private bool RevisorVariables(DifusserAirThrowDataDTO Difusser)
        {
            // Accepts the record when any one of four pairs holds: a V jet with positive yh and
            // ath; a positive x+y with positive xkr; a positive x+y with positive vmax; or
            // positive xkr and atk. For example, x=3, y=1, xkr=0 and vmax=0.5 passes the third
            // check.
            try
            {
                //Revisa Cuando la vena es vertical
                if (Difusser.Vena.Equals($"V") && (Difusser.yh > 0) && (Difusser.ath > 0))
                    return true;
                //Revisa Cuando el radio critico es xkr
                if (((Difusser.x + Difusser.y) > 0) && (Difusser.xkr > 0))
                    return true;
                //Revisa Cuando el radio critico es x
                if (((Difusser.x + Difusser.y) > 0) && (Difusser.vmax > 0))
                    return true;
                //Revisa cuando la Vena es Z1
                if ((Difusser.xkr > 0) && (Difusser.atk > 0))
                    return true;

                // None of the four combinations is present, for example when every value is zero.
                return false;
            }
            catch (Exception Exc)
            {
                return false;
            }
        }
        /// <summary>
        /// Derives RadioCritico and Esquema from the cleaned values, overwriting the Esquema "1"
        /// that objTodto set. An exception is swallowed; any field assigned before it keeps its new
        /// value.
        /// </summary>
        private void AjustaDto(DifusserAirThrowDataDTO Difusser)
        {
            try
            {
                //Ajusta el parametro Radio Critico Cuando no llega
                if (Difusser.x > 0)
                {
                    // With x=5 and xkr=4, x exceeds xkr, giving "XKR". With x=3 and xkr=4, or with
                    // xkr=0, the result is "X".
                    if ((Difusser.x > 0) && (Difusser.xkr > 0) && (Difusser.x > Difusser.xkr))
                        Difusser.RadioCritico = "XKR";
                    else
                        Difusser.RadioCritico = "X";
                }
                else
                {
                    // Without a positive x, the pair xkr and atk decides. With xkr=4 and atk=0.2
                    // the result is "XKR"; if either is zero it is "X".
                    if ((Difusser.atk > 0) && (Difusser.xkr > 0))
                        Difusser.RadioCritico = "XKR";
                    else
                        Difusser.RadioCritico = "X";
                }

                //Ajusta el parametro de Esquema  Cuando no llega
                if (Difusser.Vena.Equals("Z1"))
                {
                    // Z1 throws always use scheme "1".
                    Difusser.Esquema = "1";
                }
                else
                {
                    // Both RadioCritico cases use the same rule. A ceiling record with x=2 gets
                    // "2"; with x=0, or any Ubicacion other than "Techo", it gets "1".
                    if (Difusser.RadioCritico.Equals("X"))
                        Difusser.Esquema = ((Difusser.Ubicacion.Equals("Techo")) && (Difusser.x > 0)) ? "2" : "1";
                    else
                        Difusser.Esquema = ((Difusser.Ubicacion.Equals("Techo")) && (Difusser.x > 0)) ? "2" : "1";
                }
            }
            catch (Exception Ex)
            {

            }
        }
        #endregion
        #region Metodos Carga de archvos de referencia

        /// <summary>
        /// The resource key is the description text of TipoVena.
        /// </summary>
        Bitmap ImgFondo(DifusserAirThrowDataDTO Difusser)
        {
            // The cast expects the resource to be a Bitmap. creaBMP's using disposes the returned
            // object after it has been scaled.
            return (Bitmap)rm.GetObject(Difusser.TipoVena.ToDescriptionStringDiffuser());
        }
        private DifusserAirThrowDataDTO objTodto(SLDTO.DIF.Difusor_DTO df)
        {
            DifusserAirThrowDataDTO Response = new DifusserAirThrowDataDTO();
            // Codigo is set to KeyFamily, so RevisaDatos picks its cleaning rules by the same key.
            switch (KeyFamily)
            {
                // Fixed horizontal ceiling throw with XY "X+Y". At the critical radius this leads
                // to X_SI_2_X rather than X_SI_1_Xkr.
                case "COMBIDQJ":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    // Every accepted family passes through RevisaDatos before the record is
                    // stored.
                    return RevisaDatos(Response);
                // Louvre code "V" gives a vertical jet; any other code becomes X. Techo comes from
                // the input, so an X jet with Techo "NO" later fails RevisorVena and draws
                // nothing. XY "XY" sends the critical-radius case to X_SI_1_Xkr.
                case "DQJ":
                    Response = new DifusserAirThrowDataDTO
                    { 
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (df.LAMAS.Equals("V")) ? df.LAMAS : "X",
                        Techo = df.TECHO,
                        Temperatura = df.TEMPERATURA,
                        Esquema = "1",
                        XY = "XY",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Always an X jet with a ceiling and XY "XY".
                case "DO":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "XY",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Always an X jet with a ceiling and XY "X+Y".
                case "DQF":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                case "DHV":
                    Response = new DifusserAirThrowDataDTO
                    { 
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Vertical louvres get Techo "XX", which RevisorVena treats like "SI", so the
                // Temperatura "F" test picks the layout. Other louvres get an X jet with a
                // ceiling.
                case "DQJSL":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (df.LAMAS.Equals("V")) ? df.LAMAS : "X",
                        Techo = (df.LAMAS.Equals("V")) ? "XX" : "SI",
                        Temperatura = df.TEMPERATURA,
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                case "DQJSLC":
                    Response = new DifusserAirThrowDataDTO
                    { 
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Same mapping as DQJ: input Techo and XY "XY".
                case "DQJF":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (df.LAMAS.Equals("V")) ? df.LAMAS : "X",
                        Techo = df.TECHO,
                        Temperatura = df.TEMPERATURA,
                        Esquema = "1",
                        XY = "XY",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);

                case "COMBIPIL":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                case "PIL":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Same louvre rule as DQJSL, but XY "XY" instead of "X+Y".
                case "4DE":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (df.LAMAS.Equals("V")) ? df.LAMAS : "X",
                        Techo = (df.LAMAS.Equals("V")) ? "XX" : "SI",
                        Temperatura = df.TEMPERATURA,
                        Esquema = "1",
                        XY = "XY",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                case "4DF":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Only TEMPERATURA "HF" is accepted. It becomes a vertical jet with Techo "NO",
                // which RevisorVena maps to the V_NO_1_X layout with only the Yh label.
                case "IGA":
                    if (df.TEMPERATURA.Equals("HF"))
                    {
                        Response = new DifusserAirThrowDataDTO
                        {
                            Producto = $"Difusor",
                            Codigo = KeyFamily,
                            Ubicacion = "Techo",
                            Vena = "V",
                            Techo = "NO",
                            Esquema = "1",
                            XY = "X+Y",
                            x = Convert.ToDouble(df.X),
                            y = Convert.ToDouble(df.Y),
                            vmax = Convert.ToDouble(df.VMAX),
                            vmit = Convert.ToDouble(df.VMIT),
                            xkr = Convert.ToDouble(df.XKR),
                            atk = Convert.ToDouble(df.ATOK),
                            yh = Convert.ToDouble(df.YH),
                            ath = Convert.ToDouble(df.ATOH),
                            tv = Convert.ToDouble(df.TV)
                        };
                        return RevisaDatos(Response);
                    }
                    // Any other IGA temperature yields null, which ValidarDatos reports as missing
                    // values.
                    return null;

                case "CDD":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "X",
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Needs CODIGO of at least eight characters. A shorter code makes Substring throw
                // ArgumentOutOfRangeException, which nothing here catches, so it escapes the
                // DifusserDto setter.
                case "DBB":
                    string nexChar = df.CODIGO.Substring(4, 1);
                    string nextChar2 = df.CODIGO.Substring(6, 2);
                    // Z1 is chosen when characters 6–7 read "Z1", or when they read "Z2" and
                    // character 4 is "B". Every other code becomes X. Techo comes from the input,
                    // and "NO" makes RevisorVena return false for either Vena.
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (nextChar2.Equals("Z1") || (nextChar2.Equals("Z2") && nexChar.Equals("B"))) ? $"Z1" : "X",
                        Techo = df.TECHO,
                        Esquema = "1",
                        XY = "XY",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // TEMPERATURA "C" gives a vertical jet; anything else becomes X. The temperature
                // is copied, and with "C" it leads to the V_SI_1_X_C layout unless Techo is "NO".
                case "IDA":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (df.TEMPERATURA.Equals("C")) ? "V" : "X",
                        Techo = df.TECHO,
                        Temperatura = df.TEMPERATURA,
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // IKA and ZMD share IDA's mapping.
                case "IKA":
                case "ZMD":
                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = (df.TEMPERATURA.Equals("C")) ? "V" : "X",
                        Techo = df.TECHO,
                        Temperatura = df.TEMPERATURA,
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Only "C" passes, so the vertical record keeps Temperatura "C" with a ceiling.
                // That always leads to Difusor_Techo_V_SI_1_X_C.
                case "DAV":
                    if (!(df.TEMPERATURA.Equals("C")))
                        return null;

                    Response = new DifusserAirThrowDataDTO
                    {
                        Producto = $"Difusor",
                        Codigo = KeyFamily,
                        Ubicacion = "Techo",
                        Vena = "V",
                        Temperatura = (df.TEMPERATURA.Equals("I")) ? "F" : df.TEMPERATURA,
                        Techo = "SI",
                        Esquema = "1",
                        XY = "X+Y",
                        x = Convert.ToDouble(df.X),
                        y = Convert.ToDouble(df.Y),
                        vmax = Convert.ToDouble(df.VMAX),
                        vmit = Convert.ToDouble(df.VMIT),
                        xkr = Convert.ToDouble(df.XKR),
                        atk = Convert.ToDouble(df.ATOK),
                        yh = Convert.ToDouble(df.YH),
                        ath = Convert.ToDouble(df.ATOH),
                        tv = Convert.ToDouble(df.TV)
                    };
                    return RevisaDatos(Response);
                // Unlisted families produce no record.
                default:
                    return null;
            }

        }
        /// <summary>
        /// Zeroes values that come in incomplete pairs or do not apply, so the drawing methods'
        /// "&gt; 0" tests hide them. It also sets xxkr when the throw passes the critical radius,
        /// and returns the same record.
        /// </summary>
        private DifusserAirThrowDataDTO RevisaDatos(DifusserAirThrowDataDTO df)
        {
            // Codigo equals KeyFamily. Codes outside both groups skip straight to the shared rules
            // below.
            switch (df.Codigo)
            {
                case "DQJ":
                case "DSX":
                case "4DE":
                case "DBB":
                case "DO":
                case "DQJF":
                    // This group needs both x and y. For DO with x=3 and y=0, all four throw
                    // values become zero.
                    if (df.x.Equals(0.0) || df.y.Equals(0.0))
                    {
                        df.x = 0.0;
                        df.y = 0.0;
                        df.vmax = 0.0;
                        df.vmit = 0.0;
                    }

                    // yh, ath and tv are kept only as a complete set. A zero in yh or ath clears
                    // all three.
                    if (df.yh.Equals(0.0) || df.ath.Equals(0.0))
                    {
                        df.yh = 0.0;
                        df.ath = 0.0;
                        df.tv = 0.0;
                    }
                    break;

                    case "DQF":
                case "4DF":
                case "CDD":
                case "IDA":
                case "DHV":
                case "PIL":
                case "IGA":
                case "IKA":
                case "ZMD":
                case "DAV":
                case "COMBIDQJ":
                case "COMBIPIL":
                case "DQJSL":
                case "DQJSLC":
                    // This group needs only x. For PIL with x=3 and y=0, the values are kept; with
                    // x=0, y=2 and vmax=0.5, all four become zero.
                    if (df.x.Equals(0.0))
                    {
                        df.x = 0.0;
                        df.y = 0.0;
                        df.vmax = 0.0;
                        df.vmit = 0.0;
                    }

                    // Velocities are dropped once x passes a positive xkr. With x=5, y=1 and
                    // xkr=4, vmax and vmit become zero.
                    if (((df.x + df.y) > 0) && (df.xkr > 0) && (df.x > df.xkr))
                     {
                        df.vmax = 0.0;
                        df.vmit = 0.0;
                    }

                    if (df.yh.Equals(0.0) || df.ath.Equals(0.0))
                    {
                        df.yh = 0.0;
                        df.ath = 0.0;
                        df.tv = 0.0;
                    }
                    break;
                default:
                    break;
            }
            // xkr and atk are kept only as a pair. Running this before the check below means an
            // xkr whose atk is zero never triggers it: with x=6, xkr=4 and atk=0, xkr becomes zero
            // and vmax survives.
            if (df.xkr.Equals(0.0) || df.atk.Equals(0.0))
            {
                df.xkr = 0.0;
                df.atk = 0.0;
            }

            //Escenario que cuando X > Radio Critico borre los datos 
            if (!(df.x.Equals(0.0)))
            {
                // With x=5 and xkr=4 (and atk nonzero), vmax, vmit, yh, ath, atk and tv are
                // cleared. xkr stays 4, so AjustaDto still derives "XKR" and RevisorVariables
                // still passes on x+y and xkr.
                if (!df.xkr.Equals(0.0) && df.x > df.xkr)
                {
                    df.vmax = 0.0;
                    df.vmit = 0.0;
                    df.yh = 0.0;
                    df.ath = 0.0;
                    df.atk = 0.0;
                    df.tv = 0.0;
                    // Marks that x exceeded xkr. This class only ever assigns true to it.
                    xxkr = true;
                }
            }
            // Returns the same instance it received, now cleaned in place.
            return df;
        }
        #endregion
        #endregion
    }
}
