// Stand-in for System.Data.OleDb.OleDbDataAdapter: fills and updates data sets through the
// OleDbCommand stand-in.
using System;
using System.Data;
using System.Data.Common;

namespace Jet.OleDb
{
    public sealed class OleDbDataAdapter : DbDataAdapter
    {
        public OleDbDataAdapter() { }

        public OleDbDataAdapter(OleDbCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection)
        {
            SelectCommand = new OleDbCommand(selectCommandText, selectConnection);
        }

        public new OleDbCommand SelectCommand
        {
            get { return (OleDbCommand)base.SelectCommand; }
            set { base.SelectCommand = value; }
        }

        public new OleDbCommand InsertCommand
        {
            get { return (OleDbCommand)base.InsertCommand; }
            set { base.InsertCommand = value; }
        }

        public new OleDbCommand UpdateCommand
        {
            get { return (OleDbCommand)base.UpdateCommand; }
            set { base.UpdateCommand = value; }
        }

        public new OleDbCommand DeleteCommand
        {
            get { return (OleDbCommand)base.DeleteCommand; }
            set { base.DeleteCommand = value; }
        }

        // Raised before each row is sent; the command builder listens to it.
        public event EventHandler<RowUpdatingEventArgs> RowUpdating;

        /// <summary>
        /// Handlers receive the base RowUpdatingEventArgs, where OleDbDataAdapter raises
        /// OleDbRowUpdatingEventArgs through an OleDbRowUpdatingEventHandler.
        /// </summary>
        protected override void OnRowUpdating(RowUpdatingEventArgs value)
        {
            RowUpdating?.Invoke(this, value);
        }
    }
}
