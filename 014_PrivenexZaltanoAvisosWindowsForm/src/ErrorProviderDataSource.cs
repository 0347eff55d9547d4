using System.ComponentModel;
using System.Windows.Forms;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	/// <summary>
	/// Shows the IDataErrorInfo errors of an ErrorProvider's BindingSource beside the controls bound
	/// to it, as ErrorProvider.DataSource does on .NET; Mono's ErrorProvider leaves DataSource unused,
	/// so the edit controls attach their provider here. The errors are read once the change (and a
	/// new entity's bindings) are done.
	/// </summary>
	internal static class ErrorProviderDataSource
	{
		public static void Attach(ErrorProvider provider)
		{
			BindingSource source = (BindingSource)provider.DataSource;
			INotifyPropertyChanged watched = null;
			PropertyChangedEventHandler changed = delegate { Later(provider, source); };
			source.CurrentItemChanged += delegate
			{
				// Mono's BindingSource does not report a change the entity makes itself (say, from a grid).
				if (watched != null)
					watched.PropertyChanged -= changed;
				watched = source.Count > 0 ? source.Current as INotifyPropertyChanged : null;
				if (watched != null)
					watched.PropertyChanged += changed;
				Later(provider, source);
			};
		}

		private static void Later(ErrorProvider provider, BindingSource source)
		{
			Control container = provider.ContainerControl;
			if (container.IsHandleCreated)
				container.BeginInvoke(new MethodInvoker(delegate { Show(provider, source); }));
			else
				Show(provider, source);
		}

		private static void Show(ErrorProvider provider, BindingSource source)
		{
			IDataErrorInfo item = source.Count > 0 ? source.Current as IDataErrorInfo : null;
			foreach (Control control in provider.ContainerControl.Controls)
				foreach (Binding binding in control.DataBindings)
					if (binding.DataSource == source)
						provider.SetError(control, item == null ? string.Empty : item[binding.BindingMemberInfo.BindingField]);
		}
	}
}
