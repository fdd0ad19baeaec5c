/*
 * Relays each _C1AwkEvents callback to the AxC1Awk wrapper's matching Raise method, passing the
 * wrapper as sender.
 */
using System;
using System.Runtime.InteropServices;
namespace AxC1AwkLib
{
		[ClassInterface(ClassInterfaceType.None)]
		public class AxC1AwkEventMulticaster : C1AwkLib._C1AwkEvents
	{
		private AxC1Awk parent;
		
		public AxC1AwkEventMulticaster(AxC1Awk parent)
		{
			this.parent = parent;
		}
		
		public virtual void Begin()
		{
			parent.RaiseOnBegin(parent, EventArgs.Empty);
		}
		
		public virtual void Scan()
		{
			parent.RaiseOnScan(parent, EventArgs.Empty);
		}
		
		public virtual void End()
		{
			parent.RaiseOnEnd(parent, EventArgs.Empty);
		}
		
		public virtual void Error()
		{
			parent.RaiseOnErrorEvent(parent, EventArgs.Empty);
		}
		
		public virtual void Variable(ref string variable, ref double value, ref short accept)
		{
			// The handler receives copies of the ref arguments in the event object.
			_C1AwkEvents_VariableEvent e = new _C1AwkEvents_VariableEvent(variable, value, accept);
			parent.RaiseOnVariable(parent, e);
			// Copying the fields back lets changes a handler made to variable, value or accept
			// reach the caller through the ref parameters.
			variable = e.variable;
			value = e.value;
			accept = e.accept;
		}
	}
}
