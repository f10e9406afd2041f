namespace AxNTGRAPHLib
{
	using System;
	using System.Runtime.InteropServices;
	using System.Windows.Forms;
	
	/// <summary>
	///    Wrapper class for the Windows Forms control holding the
	///    ActiveX control NTGRAPHLib.NTGraph.
	/// </summary>
	public class AxNTGraph : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Held for the lifetime of the connection so the COM side keeps calling a live sink
		/// object.
		/// </summary>
		private AxNTGraphEventMulticaster eventMulticaster;
		
		private AxHost.ConnectionPointCookie cookie;
		
		/// <summary>
		///    Creates a new instance of NTGraph.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		public AxNTGraph() : 
				base("24EB761A-3DB1-45C7-85A6-0B0828A1E79C") 
		{
		}
		
		/// <summary>
		///    Used for internal purposes only. Do not use in the client code.
		/// </summary>
		/// <exclude/>
		protected override void CreateSink()
		{
			// Create a new sink to listen for events.
			try 
			{
				eventMulticaster = new AxNTGraphEventMulticaster(this);
				// The connection point is looked up on the control's OCX by the event interface
				// type; if the control does not expose it the exception is swallowed, so the
				// wrapper still loads but none of the three events ever fire.
				cookie = new AxHost.ConnectionPointCookie(this.GetOcx(), eventMulticaster, typeof(NTGRAPHLib._DNTGraphEvents));
			}
			catch(System.Exception)
			{
				// Silence is golden
			}
		}
		
		/// <summary>
		///    Used for internal purposes only. Do not use in the client code.
		/// </summary>
		/// <exclude/>
		protected override void DetachSink()
		{
			// Disconnect the listener that was created in CreateSink.
			try 
			{
				// DetachSink may run without CreateSink having succeeded, so a null cookie means
				// there is nothing to disconnect; clearing it afterwards makes a second detach a
				// no-op.
				if (null != cookie)
				{
					cookie.Disconnect();
					cookie = null;
				}
			}
			catch(System.Exception)
			{
				// Silence is golden
			}
		}
		
		/// <summary>
		///    Occurs when the cursor position on the graph changes.  Listeners for this
		///    event are passed a _DNTGraphEvents_CursorPositionEvent.
		/// </summary>
		public event _DNTGraphEvents_CursorPositionEventHandler OnCursorPosition;
		
		/// <summary>
		///    Occurs when a TrackMode state changed.  Listeners for this event 
		///    are passed a _DNTGraphEvents_TrackModeChangedEvent.
		/// </summary>
		public event _DNTGraphEvents_TrackModeChangedEventHandler OnTrackModeChanged;
		
		/// <summary>
		///    Occurs when the control is clicked.
		/// </summary>
		public event System.EventHandler OnClickEvent;
		
		/// <summary>
		/// </summary>
		/// <exclude/>
		public void RaiseOnCursorPosition(object sender, _DNTGraphEvents_CursorPositionEvent e)
		{
			// Raising an event with no subscribers would throw a NullReferenceException, so calls
			// from the control are dropped when nobody listens.
			if ((this.OnCursorPosition != null))
			{
				this.OnCursorPosition(sender, e);
			}
		}
		
		/// <summary>
		/// </summary>
		/// <exclude/>
		public void RaiseOnTrackModeChanged(object sender, _DNTGraphEvents_TrackModeChangedEvent e)
		{
			if ((this.OnTrackModeChanged != null))
			{
				this.OnTrackModeChanged(sender, e);
			}
		}
		
		/// <summary>
		/// </summary>
		/// <exclude/>
		public void RaiseOnClickEvent(object sender, System.EventArgs e)
		{
			if ((this.OnClickEvent != null))
			{
				this.OnClickEvent(sender, e);
			}
		}
	}
	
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
			_DNTGraphEvents_CursorPositionEvent e = new _DNTGraphEvents_CursorPositionEvent(x, y);
			// The wrapper, not the multicaster, is passed as sender so handlers see the control
			// they subscribed to.
			this.parent.RaiseOnCursorPosition(this.parent, e);
		}
		
		/// <exclude/>
		public virtual void TrackModeChanged(NTGRAPHLib.TrackModeState lNewState)
		{
			_DNTGraphEvents_TrackModeChangedEvent e = new _DNTGraphEvents_TrackModeChangedEvent(lNewState);
			this.parent.RaiseOnTrackModeChanged(this.parent, e);
		}
		
		/// <exclude/>
		public virtual void Click()
		{
			// The native Click carries no data, so an empty EventArgs is sent to satisfy the
			// standard EventHandler signature.
			System.EventArgs e = new System.EventArgs();
			this.parent.RaiseOnClickEvent(this.parent, e);
		}
	}
	
	public delegate void _DNTGraphEvents_CursorPositionEventHandler(object sender, _DNTGraphEvents_CursorPositionEvent e);
	
	public delegate void _DNTGraphEvents_TrackModeChangedEventHandler(object sender, _DNTGraphEvents_TrackModeChangedEvent e);
}
