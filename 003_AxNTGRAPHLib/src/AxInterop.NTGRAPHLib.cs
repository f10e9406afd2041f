namespace AxNTGRAPHLib
{
	using System;
	using System.Runtime.InteropServices;
	using System.Windows.Forms;
	
	/// <summary>
	///    Provides data for the CursorPosition event.
	/// </summary>
	public class _DNTGraphEvents_CursorPositionEvent
	{
		/// <summary>
		///    Indicates the x-coordinate of the cursor position.
		/// </summary>
		public double x;
		
		/// <summary>
		///    Indicates the y-coordinate of the cursor position.
		/// </summary>
		public double y;
		
		/// <summary>
		/// </summary>
		/// <exclude/>
		public _DNTGraphEvents_CursorPositionEvent(double x, double y)
		{
			this.x = x;
			this.y = y;
		}
	}
	
	/// <summary>
	///    Provides data for the TrackModeChanged event.
	/// </summary>
	public class _DNTGraphEvents_TrackModeChangedEvent
	{
		/// <summary>
		///    Indicates the new track mode state.
		/// </summary>
		public NTGRAPHLib.TrackModeState lNewState;
		
		/// <summary>
		/// </summary>
		/// <exclude/>
		public _DNTGraphEvents_TrackModeChangedEvent(NTGRAPHLib.TrackModeState lNewState)
		{
			this.lNewState = lNewState;
		}
	}
	
	/// <summary>
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxNTGraphEventMulticaster : NTGRAPHLib._DNTGraphEvents
	{
		private AxNTGraph parent;
		
		/// <exclude/>
		public AxNTGraphEventMulticaster(AxNTGraph parent)
		{
			this.parent = parent;
		}
		
		/// <exclude/>
		public virtual void CursorPosition(double x, double y)
		{
			// The wrapper, not the multicaster, is passed as sender so handlers see the control
			// they subscribed to.
			this.parent.RaiseOnCursorPosition(this.parent, new _DNTGraphEvents_CursorPositionEvent(x, y));
		}
		
		/// <exclude/>
		public virtual void TrackModeChanged(NTGRAPHLib.TrackModeState lNewState)
		{
			this.parent.RaiseOnTrackModeChanged(this.parent, new _DNTGraphEvents_TrackModeChangedEvent(lNewState));
		}
		
		/// <exclude/>
		public virtual void Click()
		{
			// The native Click carries no data, so an empty EventArgs is sent to satisfy the
			// standard EventHandler signature.
			this.parent.RaiseOnClickEvent(this.parent, new System.EventArgs());
		}
	}
	
	public delegate void _DNTGraphEvents_CursorPositionEventHandler(object sender, _DNTGraphEvents_CursorPositionEvent e);
	
	public delegate void _DNTGraphEvents_TrackModeChangedEventHandler(object sender, _DNTGraphEvents_TrackModeChangedEvent e);
}
