/*
 * Supplies the calculation's lookup data. Most methods load an XML resource embedded in the
 * executing assembly through clsVarios.leeXML, with the table layout taken from a paired XSD
 * resource, and return a copy of the second table of the resulting DataSet. Each call parses the
 * resource again, so nothing is cached, and changes a caller makes to a returned table do not
 * reach later calls. getTextosKS narrows that table to one language and object, getFilaEncontrada
 * picks a single row from any table, and two methods return fixed label arrays instead of reading
 * XML.
 */
#region

using System;
using System.Data;
using System.Reflection;
using eCargaCalc.general;

#endregion

namespace eCargaCalc.datos
{
    public class clsDatos
    {
        /// <summary>
        /// Loader shared by every XML-backed method below.
        /// </summary>
        protected clsVarios xVar = new clsVarios();

        /// <summary>
        /// Assembly whose manifest resources hold the XML and XSD files. Resource names are
        /// namespace-qualified paths such as "eCargaCalc.datos.xml.Zonas.xml" and must match the
        /// embedded names exactly.
        /// </summary>
        protected Assembly ensamblado =
            Assembly.GetExecutingAssembly();

        /// <summary>
        /// Returns a row only when the filter matches exactly one. Three matching rows and no
        /// matching row both give null, so a caller cannot tell an ambiguous filter from a missing
        /// entry. Orden cannot change the result because at most one row is returned.
        /// </summary>
        public DataRow getFilaEncontrada(DataTable Tabla, string Filtro, string Orden)
        {
            DataRow[] rows = Tabla.Select(Filtro, Orden);

            if (rows.Length == 1)
            {
                return rows[0];
            }

            return null;
        }

        public DataTable getTextosKS(string idioma, string objeto)
        {
            try
            {
                // Clone copies only the columns and constraints of the second table. This gives an
                // empty table of the same shape to collect the matches.
                var dt_textosKS = xVar.leeXML("mUTA.textosKS.xml", "mUTA.textosKS.xsd", ensamblado).Tables[1].Clone();
                // Single quotes are doubled so each value stays inside its quoted literal in the
                // filter expression, and null is treated as an empty string. For example, O'Neil
                // becomes O''Neil.
                DataRow[] busqueda =
                    xVar.leeXML("mUTA.textosKS.xml", "mUTA.textosKS.xsd", ensamblado).Tables[1].Select(
                        "Idioma = '" + (idioma ?? "").Replace("'", "''") + "' AND Obj='" +
                        (objeto ?? "").Replace("'", "''") + "'");
                foreach (DataRow r in busqueda)
                {
                    // ImportRow copies each matched row, with its values and row state, into the
                    // clone. A row that belongs to another table cannot be added directly.
                    dt_textosKS.ImportRow(r);
                }
                return dt_textosKS;
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getZonas()
        {
            try
            {
                // Tables[1] is the second table the schema defines. Copy brings both structure and
                // data, and the result is detached from the temporary DataSet.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.Zonas.xml", "eCargaCalc.datos.xml.Zonas.xsd", ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getParedTipo()
        {
            try
            {
                // Same pattern as getZonas, reading the ParedesInterioes resource pair, whose
                // spelling must match the embedded file names.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.ParedesInterioes.xml", "eCargaCalc.datos.xml.ParedesInterioes.xsd",
                        ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getSueloTechoTipo()
        {
            try
            {
                // Same pattern, reading the TechosSuelos resource pair.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.TechosSuelos.xml", "eCargaCalc.datos.xml.TechosSuelos.xsd", ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getMuros()
        {
            try
            {
                // Same pattern, reading the ParedesExteriores resource pair.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.ParedesExteriores.xml", "eCargaCalc.datos.xml.ParedesExteriores.xsd",
                        ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getAcristalado()
        {
            try
            {
                // Same pattern, reading the VentanasAcristalado resource pair.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.VentanasAcristalado.xml",
                        "eCargaCalc.datos.xml.VentanasAcristalado.xsd", ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getVentanaAisla()
        {
            try
            {
                // Same pattern, reading the VentanaAsilamiento resource pair.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.VentanaAsilamiento.xml",
                        "eCargaCalc.datos.xml.VentanaAsilamiento.xsd", ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public string[] getHabitacionOrienta()
        {
            try
            {
                // Fixed list of nine labels. Index 0 is the interior wall, and indexes 1 to 8 are
                // compass directions running clockwise from north.
                return new[]
                        {
                            "Innenwand",
                            "Nord",
                            "Nord-Ost",
                            "Ost",
                            "Süd-Ost",
                            "Süd",
                            "Süd-West",
                            "West",
                            "Nord-West"
                        };
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public string[] getHabitacionTipo()
        {
            try
            {
                // Fixed list of four labels, ordered from lightest to heaviest.
                return new[] { "sehr leicht (XL)", "leicht (L)", "mittel (M)", "schwer (S)" };
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getAreaTemp()
        {
            try
            {
                // Same pattern, reading the AreaTemp resource pair.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.AreaTemp.xml", "eCargaCalc.datos.xml.AreaTemp.xsd", ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getDif_EQ_Paredes()
        {
            try
            {
                // Same pattern, reading the Dif_EQ_Paredes resource pair.
                return xVar
                    .leeXML("eCargaCalc.datos.xml.Dif_EQ_Paredes.xml", "eCargaCalc.datos.xml.Dif_EQ_Paredes.xsd",
                        ensamblado)
                    .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getDif_EQ_Techos()
        {
            try
            {
                // Same pattern, reading the Dif_EQ_Techos resource pair.
                return
                    xVar.leeXML("eCargaCalc.datos.xml.Dif_EQ_Techos.xml", "eCargaCalc.datos.xml.Dif_EQ_Techos.xsd",
                            ensamblado)
                        .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getPersonasCalor()
        {
            try
            {
                // Same pattern, reading the PersonasCalor resource pair.
                return
                    xVar.leeXML("eCargaCalc.datos.xml.PersonasCalor.xml", "eCargaCalc.datos.xml.PersonasCalor.xsd",
                            ensamblado)
                        .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        public DataTable getSI()
        {
            try
            {
                // Same pattern, reading the Si resource pair.
                return
                    xVar.leeXML("eCargaCalc.datos.xml.Si.xml", "eCargaCalc.datos.xml.Si.xsd",
                            ensamblado)
                        .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        public DataTable getImax()
        {
            try
            {
                // Same pattern, reading the Imax resource pair.
                return
                    xVar.leeXML("eCargaCalc.datos.xml.Imax.xml", "eCargaCalc.datos.xml.Imax.xsd",
                            ensamblado)
                        .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getIdiffmax()
        {
            try
            {
                // Same pattern, reading the Idiffmax resource pair.
                return
                    xVar.leeXML("eCargaCalc.datos.xml.Idiffmax.xml", "eCargaCalc.datos.xml.Idiffmax.xsd",
                            ensamblado)
                        .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public DataTable getSA()
        {
            try
            {
                // Same pattern, reading the Sa resource pair.
                return
                    xVar.leeXML("eCargaCalc.datos.xml.Sa.xml", "eCargaCalc.datos.xml.Sa.xsd",
                            ensamblado)
                        .Tables[1].Copy();
            }
            catch (Exception e)
            {
                throw e;
            }
        }
    }
}
