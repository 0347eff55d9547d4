using System;
using System.Data.Common;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>
	/// What the generated providers hand OnDataRequesting/OnDataRequested: the command, the method's
	/// name and its entity or list. Nothing in the program reads them, so nothing is kept.
	/// </summary>
	public class CommandEventArgs : EventArgs
	{
		public CommandEventArgs(DbCommand command, string methodName)
		{
		}

		public CommandEventArgs(DbCommand command, string methodName, object entity)
		{
		}
	}
}
