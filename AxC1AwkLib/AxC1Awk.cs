/*
 * Wraps a field-splitting engine in an invisible WinForms Control so forms can hold it. FS, L, NF
 * and F pass straight through to the engine, and the internal Raise methods fire the control's
 * events for any subscribers.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxC1AwkLib
{
	/// <summary>
	/// The C1Awk control as the forms hold it. Under Mono AxHost cannot create a handle, so this
	/// wrapper is a plain Control that forwards its members to the engine.
	/// </summary>
	public class AxC1Awk : Control, ISupportInitialize
	{
		/// <summary>
		/// Each control owns its own engine, and assigning FS or L re-splits the line at once. For
		/// example, FS " ,\t" with L "a, b" gives NF 2 and F(2) "b".
		/// </summary>
		private C1AwkLib.IC1Awk ocx = new C1AwkEngine.Engine();

		public event EventHandler Begin;
		public event EventHandler Scan;
		public event EventHandler End;
		public event EventHandler ErrorEvent;
		public event _C1AwkEvents_VariableEventHandler Variable;

		public AxC1Awk() { Visible = false; }

		public void BeginInit() { }
		public void EndInit() { }

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AxHost.State OcxState { get; set; }

		public string FS { get { return ocx.FS; } set { ocx.FS = value; } }
		public string L { get { return ocx.L; } set { ocx.L = value; } }
		public short NF { get { return ocx.NF; } }
		/// <summary>
		/// F(0) is the whole line, fields are numbered from 1, and an index past NF gives an empty
		/// string.
		/// </summary>
		public string F(short index) { return ocx.get_F(index); }

		/// <summary>
		/// The null check makes raising an event with no subscribers do nothing.
		/// </summary>
		internal void RaiseOnBegin(object sender, EventArgs e) { if (Begin != null) Begin(sender, e); }
		internal void RaiseOnScan(object sender, EventArgs e) { if (Scan != null) Scan(sender, e); }
		internal void RaiseOnEnd(object sender, EventArgs e) { if (End != null) End(sender, e); }
		internal void RaiseOnErrorEvent(object sender, EventArgs e) { if (ErrorEvent != null) ErrorEvent(sender, e); }
		internal void RaiseOnVariable(object sender, _C1AwkEvents_VariableEvent e) { if (Variable != null) Variable(sender, e); }
	}

	public delegate void _C1AwkEvents_VariableEventHandler(object sender, _C1AwkEvents_VariableEvent e);

	/// <summary>
	/// The members are public mutable fields, so a handler can change value or accept on the
	/// instance the raiser still holds.
	/// </summary>
	public class _C1AwkEvents_VariableEvent
	{
		public string variable;
		public double value;
		public short accept;

		public _C1AwkEvents_VariableEvent(string variable, double value, short accept)
		{
			this.variable = variable;
			this.value = value;
			this.accept = accept;
		}
	}
}
