/*
 * Turns a source DataTable into report input using a list of three-slot arrays: slot 1 names a
 * source column, slot 0 gives the name it takes in the report, and slot 2 holds a caption. Both
 * public methods first copy the listed columns that exist in the source, in list order, into a new
 * table and rename them. LimpiaTabla then maps each row onto a ListadoCompDTO, while
 * CreaParametros fills a parameter dictionary with the field count and per-field captions. The two
 * methods share no state, so either can be called first on the same inputs. Both return null when
 * none of the listed columns exist in the source.
 */
using BELVOVIA.Reports.Catalogo.DTO.Comp;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace BELVOVIA.Reports.Catalogo.Manager.Comp
{
    public static class ReportManagerWindCompConfiguration
    {
        /// <summary>
        /// Limpia Tabla para impresion
        /// </summary>
        /// <param name="dt">Tabla Datatable</param>
        /// <param name="columns">Columnas para eliminar</param>
        public static List<ListadoCompDTO> LimpiaTabla(DataTable dt, ArrayList columns)
        {
            DataTable resultTable = new DataTable();
            // Every element of columns must be an array with at least three slots, since slot 2 is
            // read further down. The foreach casts each element to Array, so any other element
            // type throws InvalidCastException.
            String[] columnas = new String[columns.Count];
            int incr = 0;
            foreach (Array c in columns)
            {
                columnas[incr] = c.GetValue(1).ToString();
                incr = incr + 1;
            }

            foreach (String columna in columnas)
            {
                // The DataColumnCollection indexer returns null for an unknown name, so listed
                // columns that are absent from the source are dropped. The kept columns follow the
                // order of the list, not the order of the source.
                if (dt.Columns[columna] != null)
                {
                    resultTable.Columns.Add(new DataColumn(columna, dt.Columns[columna].DataType));
                }
            }
            // When no column matched, the method returns null rather than an empty list, so
            // callers must check for null.
            if (resultTable.Columns.Count > 0)
            {
                // Values are copied column by column, by name, into the narrowed table. A source
                // with no rows gives an empty result list.
                foreach (DataRow row in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn column in resultTable.Columns)
                    {
                        newRow[column.ColumnName] = row[column.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                // Each column whose current name equals slot 1, ignoring case, is renamed to slot
                // 0. From here on the columns are read by their report names.
                foreach (Array c in columns)
                {
                    foreach (DataColumn r in resultTable.Columns)
                    {
                        if (r.ColumnName.ToUpper().Equals(c.GetValue(1).ToString().ToUpper()))
                        {
                            r.ColumnName = c.GetValue(0).ToString();
                        }
                    }
                }
                // Counts the columns whose report name contains the case-sensitive text campo. The
                // loop below reads positions 0 to n-1, so the campo columns need to come first in
                // the list.
                int numeroDeCampos = 0;
                foreach (DataColumn r in resultTable.Columns)
                {
                    if (r.ColumnName.Contains("campo"))
                    {
                        numeroDeCampos = numeroDeCampos + 1;
                    }
                }
                var res = new List<ListadoCompDTO>();

                foreach (DataRow r in resultTable.Rows)
                {
                    ListadoCompDTO l = new ListadoCompDTO();
                    // Fills Field01, Field02 and so on by reflection. With three campo columns,
                    // index 0 goes to Field01 and index 2 goes to Field03. ListadoCompDTO needs a
                    // FieldNN string property for every index, and a DBNull value becomes an empty
                    // string through ToString.
                    for (int i = 0; i < numeroDeCampos; i++)
                    {
                        var prop = l.GetType().GetProperty("Field" + (i + 1).ToString().PadLeft(2, '0'));
                        prop.SetValue(l, r[i].ToString());
                    }

                    // These reads by name require the renamed table to contain columns called
                    // f63str through LWAab. DataRow.IsNull throws ArgumentException for a missing
                    // column, and a null value maps to String.Empty.
                    l.F63str = (!r.IsNull("f63str") ? r["f63str"].ToString() : String.Empty);
                    l.F125str = (!r.IsNull("f125str") ? r["f125str"].ToString() : String.Empty);
                    l.F250str = (!r.IsNull("f250str") ? r["f250str"].ToString() : String.Empty);
                    l.F500str = (!r.IsNull("f500str") ? r["f500str"].ToString() : String.Empty);
                    l.F1000str = (!r.IsNull("f1000str") ? r["f1000str"].ToString() : String.Empty);
                    l.F2000str = (!r.IsNull("f2000str") ? r["f2000str"].ToString() : String.Empty);
                    l.F4000str = (!r.IsNull("f4000str") ? r["f4000str"].ToString() : String.Empty);
                    l.F8000str = (!r.IsNull("f8000str") ? r["f8000str"].ToString() : String.Empty);
                    l.LWAstr = (!r.IsNull("LWAstr") ? r["LWAstr"].ToString() : String.Empty);
                    l.F63ab = (!r.IsNull("f63ab") ? r["f63ab"].ToString() : String.Empty);
                    l.F125ab = (!r.IsNull("f125ab") ? r["f125ab"].ToString() : String.Empty);
                    l.F250ab = (!r.IsNull("f250ab") ? r["f250ab"].ToString() : String.Empty);
                    l.F500ab = (!r.IsNull("f500ab") ? r["f500ab"].ToString() : String.Empty);
                    l.F1000ab = (!r.IsNull("f1000ab") ? r["f1000ab"].ToString() : String.Empty);
                    l.F2000ab = (!r.IsNull("f2000ab") ? r["f2000ab"].ToString() : String.Empty);
                    l.F4000ab = (!r.IsNull("f4000ab") ? r["f4000ab"].ToString() : String.Empty);
                    l.F8000ab = (!r.IsNull("f8000ab") ? r["f8000ab"].ToString() : String.Empty);
                    l.LWAab = (!r.IsNull("LWAab") ? r["LWAab"].ToString() : String.Empty);
                    res.Add(l);
                }

                List<columnaReport> columnasReport = new List<columnaReport>();
                foreach (Array c in columns)
                {
                    columnaReport c1 = new columnaReport();
                    c1.campo1 = c.GetValue(0).ToString();
                    c1.campo2 = c.GetValue(1).ToString();
                    c1.campo3 = c.GetValue(2).ToString();
                    columnasReport.Add(c1);

                }

                // The list holds one DTO per source row, in source order.
                return res;
            }
            return null;
        }


        /// <summary>
        /// Limpia Tabla para impresion
        /// </summary>
        /// <param name="dt">Tabla Datatable</param>
        /// <param name="columns">Columnas para eliminar</param>
        /// <param name="parametros">Nombres de las proppiedades que llevan los nombres de los campos</param>
        public static Dictionary<string, string> CreaParametros(DataTable dt, ArrayList columns, Dictionary<string, string> parametros)
        {
            // Builds the same narrowed, renamed table as LimpiaTabla, and likewise returns null
            // when no listed column exists in the source.
            DataTable resultTable = new DataTable();
            String[] columnas = new String[columns.Count];
            int incr = 0;
            foreach (Array c in columns)
            {
                columnas[incr] = c.GetValue(1).ToString();
                incr = incr + 1;
            }

            foreach (String columna in columnas)
            {
                if (dt.Columns[columna] != null)
                {
                    resultTable.Columns.Add(new DataColumn(columna, dt.Columns[columna].DataType));
                }
            }
            if (resultTable.Columns.Count > 0)
            {
                foreach (DataRow row in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn column in resultTable.Columns)
                    {
                        newRow[column.ColumnName] = row[column.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                foreach (Array c in columns)
                {
                    foreach (DataColumn r in resultTable.Columns)
                    {
                        if (r.ColumnName.ToUpper().Equals(c.GetValue(1).ToString().ToUpper()))
                        {
                            r.ColumnName = c.GetValue(0).ToString();
                        }
                    }
                }



                // Only columns whose report name contains campo count as fields, and they are read
                // by position below.
                int numeroDeCampos = 0;
                foreach (DataColumn r in resultTable.Columns)
                {
                    if (r.ColumnName.Contains("campo"))
                    {
                        numeroDeCampos = numeroDeCampos + 1;
                    }
                }
                // NumeroCampos is one more than the campo count, so four campo columns give "5".
                // Dictionary.Add throws if the caller's dictionary already holds this key or any
                // tField or mField key added below.
                parametros.Add("NumeroCampos", (numeroDeCampos + 1).ToString());
                // Mirrors each column array as a columnaReport so the loop below can look entries
                // up by report name.
                List<columnaReport> columnasReport = new List<columnaReport>();
                foreach (Array c in columns)
                {
                    columnaReport c1 = new columnaReport();
                    c1.campo1 = c.GetValue(0).ToString();
                    c1.campo2 = c.GetValue(1).ToString();
                    c1.campo3 = c.GetValue(2).ToString();
                    columnasReport.Add(c1);

                }

                for (int i = 0; i < numeroDeCampos; i++)
                {
                    // Finds the entry whose slot 0 equals this column's report name. A non-empty
                    // caption becomes tFieldNN, numbered from 01 by position, so the first column
                    // yields tField01. Empty captions add nothing.
                    var columna1 = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                    if (!String.IsNullOrEmpty(columna1))
                    {
                        parametros.Add(String.Format("tField{0:00}", i + 1), columna1);
                    }
                    var columna = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).FirstOrDefault();
                    // Looks for a companion entry by replacing campo with texto and appending 1,
                    // so campo3 becomes texto31. When that entry is present, its caption is added
                    // as mFieldNN under the same number.
                    var columnanumero = columnasReport.Where(o => o.campo1.Equals(columna.campo1.Replace("campo", "texto") + "1")).FirstOrDefault();
                    if (columnanumero != null)
                    {
                        parametros.Add(String.Format("mField{0:00}", (i + 1)), columnanumero.campo3);
                    }
                }
                // Returns the caller's own dictionary, now holding the added keys.
                return parametros;
            }
            return null;
        }
    }

    /// <summary>
    /// Holds one column array: campo1 is slot 0 (report name), campo2 is slot 1 (source name), and
    /// campo3 is slot 2 (caption).
    /// </summary>
    public class columnaReport
    {
        public string campo1 { get; set; }

        public string campo2 { get; set; }
        public string campo3 { get; set; }

        public columnaReport()
        {

        }
    }
}
