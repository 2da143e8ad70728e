/*
 * Converts a DataTable into report data according to a column spec list, where each entry is an
 * array holding a target name at index 0, a source column name at index 1 and optional extra text
 * at index 2. Both methods first build a new table containing only the spec's source columns that
 * exist in dt, kept in spec order, and copy every row into it. They then rename those columns to
 * their target names. LimpiaTabla turns each row into a ListadoObtDTO by position, while
 * CreaParametros adds the column count and per-column texts to the caller's dictionary. Both
 * return null when none of the spec's columns exist in dt.
 */
namespace BELVOVIA.Reports.Catalogo.Manager.Obt
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Linq;
    using System.Reflection;
    using BELVOVIA.Reports.Catalogo.DTO.Obt;

    public static class ReportManagerWinObtConfiguration
    {
        /// <summary>
        /// Field01 receives the first spec column found in dt, and so on by position. For example,
        /// with spec entries for x, y and z and a dt holding only x and z, Field01 comes from x and
        /// Field02 from z.
        /// </summary>
        public static List<ListadoObtDTO> LimpiaTabla(DataTable dt, System.Collections.ArrayList columns)
        {
            var resultTable = new DataTable();
            String[] columnas = new String[columns.Count];

            int counter = 0;
            // Each entry must be an Array with at least two items.
            foreach (Array item in columns)
            {
                columnas[counter] = item.GetValue(1).ToString();
                counter++;
            }

            foreach (String column in columnas)
            {
                if (dt.Columns[column] != null)
                {
                    resultTable.Columns.Add(new DataColumn(column, dt.Columns[column].DataType));
                }
            }

            // When no spec column matches, the method returns null rather than an empty list.
            if (resultTable.Columns.Count > 0)
            {
                foreach (DataRow row in dt.Rows)
                {
                    DataRow dr = resultTable.NewRow();

                    foreach (DataColumn column in resultTable.Columns)
                    {
                        // Values are copied by name because resultTable holds only a subset of
                        // dt's columns, in a different order.
                        dr[column.ColumnName] = row[column.ColumnName];
                    }

                    resultTable.Rows.Add(dr);
                }

                foreach (Array item in columns)
                {
                    foreach (DataColumn column in resultTable.Columns)
                    {
                        // The match ignores case, so a spec name of "NOMBRE" renames a column
                        // added as "nombre".
                        if (column.ColumnName.ToUpper().Equals(item.GetValue(1).ToString().ToUpper()))
                        {
                            column.ColumnName = item.GetValue(0).ToString();
                        }
                    }
                }

                Int32 numberColumn = resultTable.Columns.Count;
                List<ListadoObtDTO> listado = new List<ListadoObtDTO>();

                foreach (DataRow dr in resultTable.Rows)
                {
                    ListadoObtDTO ListadoObtDTO = new ListadoObtDTO();

                    // Property names come from the position: i = 0 gives "Field01" and i = 9 gives
                    // "Field10".
                    for (int i = 0; i < numberColumn; i++)
                    {
                        Type tipoListadoObtDTO = typeof(ListadoObtDTO);

                        string campo = "Field";

                        PropertyInfo propiedadListadoObtDTO = tipoListadoObtDTO.GetProperty(campo + (i + 1).ToString().PadLeft(2, '0'));


                        // A DBNull cell becomes an empty string through ToString.
                        propiedadListadoObtDTO.SetValue(ListadoObtDTO, dr[i].ToString());
                    }
                    listado.Add(ListadoObtDTO);
                }

                var columnasCat = new List<columnaReport>(); 
                
                // An entry without a third item at index 2 leaves campo3 null.
                foreach (Array item in columns)
                {
                    columnasCat.Add(new columnaReport()
                    {
                        campo1 = item.GetValue(0).ToString(),
                        campo2 = item.GetValue(1).ToString(),
                        campo3 = item.Length > 2 ? item.GetValue(2).ToString() : null
                    });
                }
 
                for (var i = 0; i < numberColumn; i++)
                {
                   var columna = columnasCat.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                }

                return listado;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Uses the same projection as LimpiaTabla, but writes its results into parametros and
        /// returns that same instance. Because Dictionary.Add throws on a key that already exists,
        /// the dictionary must not already hold any of the keys added here.
        /// </summary>
        public static Dictionary<string, string> CreaParametros(DataTable dt, System.Collections.ArrayList columns,
            Dictionary<string, string> parametros)
        {
            var resultTable = new DataTable();
            String[] columnas = new String[columns.Count];

            int counter = 0;
            foreach (Array item in columns)
            {
                columnas[counter] = item.GetValue(1).ToString();
                counter++;
            }

            foreach (String column in columnas)
            {
                if (dt.Columns[column] != null)
                {
                    resultTable.Columns.Add(new DataColumn(column, dt.Columns[column].DataType));
                }
            }

            if (resultTable.Columns.Count > 0)
            {
                foreach (DataRow row in dt.Rows)
                {
                    DataRow dr = resultTable.NewRow();

                    foreach (DataColumn column in resultTable.Columns)
                    {
                        dr[column.ColumnName] = row[column.ColumnName];
                    }

                    resultTable.Rows.Add(dr);
                }

                foreach (Array item in columns)
                {
                    foreach (DataColumn column in resultTable.Columns)
                    {
                        if (column.ColumnName.ToUpper().Equals(item.GetValue(1).ToString().ToUpper()))
                        {
                            column.ColumnName = item.GetValue(0).ToString();
                        }
                    }
                }

                Int32 numberColumn = resultTable.Columns.Count;
                // The stored count is one more than the number of kept columns: with 3 kept
                // columns, "NumeroCampos" is "4".
                parametros.Add("NumeroCampos", (numberColumn + 1).ToString());

                var columnasCat = new List<columnaReport>(); 
                
                foreach (Array item in columns)
                {
                    columnasCat.Add(new columnaReport()
                    {
                        campo1 = item.GetValue(0).ToString(),
                        campo2 = item.GetValue(1).ToString(),
                        campo3 = item.Length > 2 ? item.GetValue(2).ToString() : null
                    });
                }
 
                for (var i = 0; i < numberColumn; i++)
                {
                   // Every kept column was renamed from a spec entry, so this lookup by target
                   // name finds that entry's extra text.
                   var columna = columnasCat.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                   if (!string.IsNullOrEmpty(columna))
                   {
                       // For example, i = 0 gives the key "tField01", which is added only when the
                       // extra text is non-empty.
                       parametros.Add(string.Format("tField{0:00}",i+1), columna);
                   }
                   //texto
                   var columnaAux = columnasCat.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).FirstOrDefault();
                   // Finds the spec entry whose target name is this column's name with "campo"
                   // replaced by "texto" and "1" appended. For example, "campoNombre" looks up
                   // "textoNombre1". The replacement is case-sensitive.
                   var columnaText = columnasCat.Where(o => o.campo1.Equals(string.Format("{0}{1}", columnaAux.campo1.Replace("campo", "texto"), "1"))).FirstOrDefault();
                   if (columnaText != null)
                   {
                       // The value is that entry's campo3, which may be null when the entry has no
                       // third item.
                       parametros.Add(string.Format("mField{0:00}", i + 1), columnaText.campo3);
                   }

                }

                return parametros;
            }
            else
            {
                return null;
            }

        }
    }
}
