using System;
using System.Data.Common;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>The command a provider is about to run (or ran), the method's name and its entity or list.</summary>
	public class CommandEventArgs : EventArgs
	{
		public CommandEventArgs(DbCommand command, string methodName) : this(command, methodName, null) { }

		public CommandEventArgs(DbCommand command, string methodName, object entity)
		{
			Command = command;
			MethodName = methodName;
			Entity = entity;
		}

		public DbCommand Command { get; private set; }
		public string MethodName { get; private set; }
		public object Entity { get; private set; }
	}

	public delegate void CommandEventHandler(object sender, CommandEventArgs e);
}
