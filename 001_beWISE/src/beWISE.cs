/*
 * Declares the managed view of the engine's COM classes: Info reports product and configuration
 * text, Functions creates named integer and string variables, and each variable can raise a Changed
 * notification. A subscriber goes through add_Changed, which looks up the variable's COM
 * connection point on first use, advises a new sink helper and keeps it in a list. When the engine
 * calls Changed on that sink, the helper invokes the stored delegate. remove_Changed unadvises the
 * matching sink by its cookie and, once the last one is gone, releases the connection point so the
 * next add starts over.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;

namespace beWISE
{
	
	
	/// <summary>
	/// COM class for an integer variable; ComSourceInterfaces names __var_INTEGER as its outgoing
	/// interface, which is how the runtime exposes Changed as a .NET event on it.
	/// </summary>
	[TypeLibType(2)]
	[Guid("E10FC51C-E9C1-4176-89FF-031587636327")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("beWISE.__var_INTEGER\0\0")]
	public partial class var_INTEGERClass : _var_INTEGER, var_INTEGER, __var_INTEGER_Event
	{
	}
	
	[ComImport, TypeLibType(4304), Guid("75E60483-DB93-4AEA-A4DB-7C0FA954E40C")]
	public interface _var_INTEGER
	{
		[DispId(0)]
		int Value
		{
			[DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}
		
		[DispId(1610809349), MethodImpl(MethodImplOptions.InternalCall)]
		void FireChanged();
	}
	
	/// <summary>
	/// COM class for a string variable; it raises Changed through the same outgoing interface as
	/// the integer variable.
	/// </summary>
	[TypeLibType(2)]
	[Guid("5B2E8F4A-3C71-4D2E-9A1B-6F0C8D4E2A17")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("beWISE.__var_INTEGER\0\0")]
	public partial class var_STRINGClass : _var_STRING, var_STRING, __var_INTEGER_Event
	{
	}
	
	[ComImport, TypeLibType(4304), Guid("9D4C1B7E-62A8-4F35-B0E9-2C7A5F3D8B61")]
	public interface _var_STRING
	{
		[DispId(0)]
		string Value
		{
			[DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
		
		[DispId(1610809349), MethodImpl(MethodImplOptions.InternalCall)]
		void FireChanged();
	}
	
	/// <summary>
	/// Outgoing dispatch interface: the engine calls Changed on every sink advised on the
	/// variable's connection point.
	/// </summary>
	[ComImport, TypeLibType(4240), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("DCD09D68-778C-431C-84AC-EEF9F7134113")]
	public interface __var_INTEGER
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Changed();
	}
	/// <summary>
	/// Handler takes no arguments, so subscribers learn only that the value changed, not the new
	/// value.
	/// </summary>
	[ComVisible(false)]
	public delegate void __var_INTEGER_ChangedEventHandler();
	
	/// <summary>
	/// The event interface the runtime joins to __var_INTEGER: adding or removing a Changed
	/// handler goes to the event provider.
	/// </summary>
	[ComEventInterface(typeof(__var_INTEGER), typeof(__var_INTEGER_EventProvider)), TypeLibType(16), ComVisible(false)]
	public interface __var_INTEGER_Event
	{
		event __var_INTEGER_ChangedEventHandler Changed;
	}
	
	internal sealed partial class __var_INTEGER_EventProvider : __var_INTEGER_Event, IDisposable
	{
		/// <summary>
		/// Set once in the constructor; Init queries it for the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per subscription, each with its delegate and cookie; null before
		/// the first add and again after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null before the first add_Changed and after the last remove_Changed; add_Changed uses
		/// that null state to decide whether to run Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Asks the container for the connection point of __var_INTEGER's interface id and starts
		/// an empty sink list. Runs only from add_Changed, under its lock.
		/// </summary>
		private void Init()
		{
			Guid riid = typeof(__var_INTEGER).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out this.m_ConnectionPoint);
			this.m_aEventSinkHelpers = new ArrayList();
		}
		/// <summary>
		/// Every call advises its own sink, so adding the same delegate twice creates two sinks and
		/// two calls per change. The cookie from Advise is kept so remove_Changed can unadvise
		/// exactly that sink.
		/// </summary>
		public void add_Changed(__var_INTEGER_ChangedEventHandler changedDelegate)
		{
			// Locking serialises adds and removes, so Init runs once and the list and
			// connection point always change together.
			lock (this)
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__var_INTEGER_SinkHelper sinkHelper = new __var_INTEGER_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
				sinkHelper.m_dwCookie = dwCookie;
				sinkHelper.m_ChangedDelegate = changedDelegate;
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		/// <summary>
		/// Removes only the first sink whose delegate equals the given one. A delegate that is not
		/// found is ignored, and so is a call made before any add, while the list is null.
		/// </summary>
		public void remove_Changed(__var_INTEGER_ChangedEventHandler changedDelegate)
		{
			lock (this)
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							__var_INTEGER_SinkHelper sinkHelper = (__var_INTEGER_SinkHelper)this.m_aEventSinkHelpers[num];
							if (sinkHelper.m_ChangedDelegate != null && sinkHelper.m_ChangedDelegate.Equals(changedDelegate))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// count was read before RemoveAt, so a count of 1 means the
								// list is now empty: the connection point is released and both
								// fields are nulled, and the next add_Changed runs Init again.
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							else
							{
								num++;
							}
						}
						while (num < count);
					}
				}
			}
		}
		/// <summary>
		/// The cast to IConnectionPointContainer throws InvalidCastException if the COM object does
		/// not support that interface.
		/// </summary>
		public __var_INTEGER_EventProvider(object RCWObj)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)RCWObj;
		}
		public void Dispose()
		{
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}
	
	internal sealed partial class __var_INTEGER_EventProvider
	{
		event __var_INTEGER_ChangedEventHandler __var_INTEGER_Event.Changed
		{
			add { this.add_Changed(value); }
			remove { this.remove_Changed(value); }
		}
		/// <summary>
		/// Unadvises every sink still in the list and forgets the connection point.
		/// </summary>
		public void Finalize()
		{
			lock (this)
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (__var_INTEGER_SinkHelper sinkHelper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
					}
					this.m_ConnectionPoint = null;
					this.m_aEventSinkHelpers = null;
				}
			}
		}
	}
	
	/// <summary>
	/// bwINTEGER takes the default 0, so the type codes are 0, 2 and 4.
	/// </summary>
	[Guid("0E865203-DBF0-49F0-924A-7FBD6592552B")]
	public enum enum_TYPES
	{
		bwINTEGER,
		bwDOUBLE = 2,
		bwSTRING = 4
	}
	
	/// <summary>
	/// EXACT_MATCH starts at 1 and the rest follow in order, so SMALLER_THAN is 2 and
	/// GREATER_OR_EQUAL is 5.
	/// </summary>
	[Guid("E0FAE3AC-5819-4606-B99D-AE2EAA02392F")]
	public enum enum_OPERANDS
	{
		EXACT_MATCH = 1,
		SMALLER_THAN,
		SMALLER_OR_EQUAL,
		GREATER_THAN,
		GREATER_OR_EQUAL
	}
	
	/// <summary>
	/// Codes run from -1 down to -33, with -8 skipped, plus E_INVALID_HANDLE; RTDB_NIL_IND is the
	/// only positive member.
	/// </summary>
	[Guid("2DF8A372-FDA1-45F4-98F2-D37553AD613D")]
	public enum enum_ERRORCODES
	{
		E_TABLE_FULL = -1,
		E_USERFUNCTION_NILINDEX = -2,
		E_PRIMKEY_NOT_UNIQUE = -3,
		E_USERFUNCTION_NOINDEX = -4,
		E_INVALID_VARCHAR_LEN = -5,
		E_OUT_OF_SHARED_MEMORY = -6,
		E_NULLBYTE_BEFORE_END0FSTRING = -7,
		E_DUPLICATE_KEY = -9,
		E_INVALID_RECORD_INDEX = -10,
		E_NO_RECORD_EXISTS = -11,
		E_PRIMKEY_WOULD_CHANGE = -12,
		E_INVALID_TABLE_NUMBER = -13,
		E_TRIGGERCREATE_REDUNDANT = -14,
		E_TRIGER_NOT_FOUND = -15,
		E_TABLE_NOT_FOUND = -16,
		E_NO_WRITE_PRIVILEGE = -17,
		E_PRIMKEY_TOO_LOW = -18,
		E_PRIMKEY_TOO_HIGH = -19,
		E_PURGE_TRIGGER_AT_KEEPALL = -20,
		E_INVALID_KEY_INDEX = -21,
		E_KEY_IS_NOT_PRIMKEY = -22,
		E_KEY_IS_NOT_USERFUNCTION = -23,
		E_INVALID_CURSOR = -24,
		E_FETCH_OUT_OF_BOUNDS = -25,
		E_TABLE_IS_NOT_UNIQUE = -26,
		E_INVALID_BOUNDS = -27,
		E_INVALID_OPERAND = -28,
		E_INVALID_PARAMETER = -29,
		E_DECISION_FUNCTION_ABORT = -30,
		E_DECISION_FUNCTION_ERROR = -31,
		E_INDEX_MISMATCH = -32,
		E_INDEX_ALREADY_IN_USE = -33,
		E_INVALID_HANDLE = -8001,
		RTDB_NIL_IND = 65535
	}
	
	/// <summary>
	/// Each BStr return attribute marshals the result from a COM string to a .NET string.
	/// </summary>
	[ComImport, TypeLibType(4304), Guid("A1D16887-255A-4C52-A835-065D260CB30C")]
	public interface _Info
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string beWISE_ProductName();
		
		[DispId(1610809345), MethodImpl(MethodImplOptions.InternalCall)]
		int beWISE_ProductId();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809346)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string beWISE_Version();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809347)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Core_Version();
		
		/// <summary>
		/// configName is passed by reference in both directions, so the call may change the
		/// caller's string as well as return a value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Config([In][Out][MarshalAs(UnmanagedType.BStr)] ref string configName);
	}
	
	[ComImport, TypeLibType(4304), Guid("0C65002F-4E8E-4436-8642-A37FABBF8DD1")]
	public interface _Functions
	{
		/// <summary>
		/// Returns the new variable through its COM interface; Changed subscriptions are made on
		/// that returned object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(1610809344)]
		var_INTEGER New_var_INTEGER([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(1610809345)]
		var_STRING New_var_STRING([In][MarshalAs(UnmanagedType.BStr)] string Name);
	}
	
	[Guid("072997D1-171F-4223-889C-0309D32927CE"), ClassInterface(ClassInterfaceType.None), TypeLibType(11)]
	public partial class InfoClass : _Info, Info
	{
	}
	
	[Guid("819718B0-1D88-4E66-B9C0-7C01843EF2D0"), ClassInterface(ClassInterfaceType.None), TypeLibType(11)]
	public partial class FunctionsClass : _Functions, Functions
	{
	}
	
	/// <summary>
	/// CoClass lets callers write new Functions(), which creates a FunctionsClass instance.
	/// </summary>
	[ComImport, Guid("819718B0-1D88-4E66-B9C0-7C01843EF2D0"), TypeLibType(2)]
	[CoClass(typeof(FunctionsClass))]
	public interface Functions : _Functions
	{
	}
	
	[Guid("072997D1-171F-4223-889C-0309D32927CE"), TypeLibType(2), ComImport]
	[CoClass(typeof(InfoClass))]
	public interface Info : _Info
	{
	}
	
	[CoClass(typeof(var_INTEGERClass)), ComImport, Guid("E10FC51C-E9C1-4176-89FF-031587636327"), TypeLibType(2)]
	public interface var_INTEGER : _var_INTEGER, __var_INTEGER_Event
	{
	}
	
	[CoClass(typeof(var_STRINGClass)), ComImport, Guid("5B2E8F4A-3C71-4D2E-9A1B-6F0C8D4E2A17"), TypeLibType(2)]
	public interface var_STRING : _var_STRING, __var_INTEGER_Event
	{
	}
	
	/// <summary>
	/// This object is what gets handed to Advise; the engine calls its Changed through the
	/// __var_INTEGER interface.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(16)]
	public sealed class __var_INTEGER_SinkHelper : __var_INTEGER
	{
		public __var_INTEGER_ChangedEventHandler m_ChangedDelegate;
		public int m_dwCookie;
		/// <summary>
		/// If no delegate is set, the call does nothing.
		/// </summary>
		public void Changed()
		{
			if (this.m_ChangedDelegate != null)
			{
				this.m_ChangedDelegate();
			}
		}
		/// <summary>
		/// Only the event provider creates sinks, and it fills in the cookie and delegate after
		/// Advise returns. If Advise throws, the sink is never added to the list.
		/// </summary>
		internal __var_INTEGER_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_ChangedDelegate = null;
		}
	}
}
