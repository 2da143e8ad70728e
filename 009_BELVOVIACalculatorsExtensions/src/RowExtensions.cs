using System;
using System.Data;
using System.Linq;
using System.Reflection;

namespace BELVOVIA.Calculators.Extensions
{
    public static class RowExtensions
    {
        /// <summary>
        /// Return a clone of the current datarow, with the same parent table.
        /// Usefull when in areas with colateral effects and limitation of code accessing
        /// </summary>
        /// <typeparam name="T">Type of parent table</typeparam>
        /// <param name="dataRow"></param>
        /// <param name="parentTable"></param>
        /// <returns></returns>
        public static T Clone<T>(this DataRow dataRow, DataTable parentTable) where T : DataRow
        {
            // NewRow gives a detached row with the table's schema and does not add it to Rows. The
            // cast fails unless the table creates rows of type T.
            T clonedItem = (T)parentTable.NewRow();

            // Values are copied by position, so the source row's column layout must fit the parent
            // table.
            clonedItem.ItemArray = dataRow.ItemArray;

            return clonedItem;
        }

        /// <summary>
        /// Sets the properties of an object from the values of a DataRow.
        /// </summary>
        /// <remarks>https://www.codeproject.com/Tips/5278502/How-to-Create-an-Object-Instance-from-DataRow</remarks>
        /// <typeparam name="T">Object type you want to fill.</typeparam>
        /// <param name="item">Item instance</param>
        /// <param name="row">Row you want to map from.</param>
        public static void SetItemFromRow<T>(T item, DataRow row) where T : new()
        {
            // Every column must map or the call throws. Properties set before the failing column
            // keep their new values.
            foreach (DataColumn column in row.Table.Columns)
            {
                // The lookup uses the exact column name and only public properties. SetValue
                // throws when the cell type cannot be assigned to the property.
                PropertyInfo prop = item.GetType().GetProperty(column.ColumnName);

                // A DBNull cell is treated as a mapping error, the same as a missing property.
                if (prop != null && row[column] != DBNull.Value)
                    prop.SetValue(item, row[column], null);
                else
                    throw new Exception("Error mapping field " + column.ColumnName);
            }
        }

        /// <summary>
        /// Extension to create a single Object with from the values of a DataRow.
        /// </summary>
        /// <remarks>https://www.codeproject.com/Tips/5278502/How-to-Create-an-Object-Instance-from-DataRow</remarks>
        /// <typeparam name="T">Object type you want to create.</typeparam>
        /// <param name="row">Row you want to map from.</param>
        /// <returns>Object instance with values of Row.</returns>
        public static T CreateItemFromRow<T>(this DataRow row) where T : new()
        {
            T item = new T();

            SetItemFromRow(item, row);

            return item;
        }

        /// <summary>
        /// Creates a single Data Row from an object instance and assigns it to the row reference
        /// </summary>
        /// <remarks>https://www.codeproject.com/Tips/5278502/How-to-Create-an-Object-Instance-from-DataRow</remarks>
        /// <typeparam name="T">Object type you want to map from.</typeparam>
        /// <param name="row">Row instance</param>
        /// <param name="item">Object instance</param>
        public static void SetRowFromItem<T>(ref DataRow row, T item) where T : new()
        {
            PropertyInfo[] properties = item.GetType().GetProperties();

            // The schema comes from the item's public properties: one column per property, with
            // the property's name and type (the underlying type for nullable properties).
            DataTable tableFromItem = new DataTable();
            foreach (PropertyInfo prop in properties)
            {
                DataColumn column = new DataColumn(prop.Name, Nullable.GetUnderlyingType(prop.PropertyType) ?? prop.PropertyType);

                tableFromItem.Columns.Add(column);
            }

            // The incoming row is discarded and replaced by a detached row of the new table.
            row = tableFromItem.NewRow();

            foreach (DataColumn column in tableFromItem.Columns)
            {
                try
                {
                    row[column.ColumnName] = item.GetType().GetProperty(column.ColumnName).GetValue(item) ?? DBNull.Value;
                }
                catch (Exception ex)
                {
                    throw new Exception("Error mapping field " + column.ColumnName, ex);
                }
            }
        }

        /// <summary>
        /// Extension to create a single Data Row from an object instance
        /// </summary>
        /// <remarks>https://www.codeproject.com/Tips/5278502/How-to-Create-an-Object-Instance-from-DataRow</remarks>
        /// <typeparam name="T">Object type you want to map from.</typeparam>
        /// <param name="item">Object instance</param>
        /// <param name="row">Row instance</param>
        /// <returns>Row instance with values of Item.</returns>
        public static DataRow CreateRowFromItem<T>(this T item, DataRow row) where T : new()
        {
            // The row argument is only a slot for the result. The returned row is always new and
            // belongs to a new table.
            SetRowFromItem(ref row, item);
            return row;
        }
    }
}
