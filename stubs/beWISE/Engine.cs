/*
 * Stand-in for the beWISE engine, the COM server that can't be had here (nor COM itself). It gives
 * the classes of beWISE.cs their bodies. Each variable is one file, named as the variable, in the
 * folder that the environment variable BEWISE_VARIABLES names (default: beWISE under the temp
 * folder), so every object and program naming it shares its Value. A local set raises Changed at
 * once; a write by another object or program is noticed by polling the file and raised through
 * the SynchronizationContext of the thread that created the variable. Changed goes through the
 * project's own event provider to the variable's connection point, as the runtime joins COM events.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace beWISE
{
	public partial class InfoClass
	{
		public virtual string beWISE_ProductName() { return typeof(InfoClass).Assembly.GetName().Name; }
		
		public virtual int beWISE_ProductId() { return BitConverter.ToInt32(typeof(InfoClass).GUID.ToByteArray(), 0); }
		
		public virtual string beWISE_Version() { return typeof(InfoClass).Assembly.GetName().Version.ToString(); }
		
		public virtual string Core_Version() { return Environment.Version.ToString(); }
		
		/// <summary>
		/// The stand-in has one configuration, its variables folder: the name is rewritten to the
		/// environment variable that sets it, and the folder is returned.
		/// </summary>
		public virtual string Config(ref string configName)
		{
			configName = SharedVariable.FolderSetting;
			return SharedVariable.Folder();
		}
	}
	
	public partial class FunctionsClass
	{
		public virtual var_INTEGER New_var_INTEGER(string Name) { return new var_INTEGERClass(Name); }
		
		public virtual var_STRING New_var_STRING(string Name) { return new var_STRINGClass(Name); }
	}
	
	public partial class var_INTEGERClass : SharedVariable
	{
		internal var_INTEGERClass(string name) : base(name, "0") { }
		
		public virtual int Value
		{
			get { return int.Parse(this.Text, CultureInfo.InvariantCulture); }
			set { this.Text = value.ToString(CultureInfo.InvariantCulture); }
		}
	}
	
	public partial class var_STRINGClass : SharedVariable
	{
		internal var_STRINGClass(string name) : base(name, "") { }
		
		public virtual string Value
		{
			get { return this.Text; }
			set { this.Text = value; }
		}
	}
	
	/// <summary>
	/// One named variable of the store, and the connection point container of its Changed event.
	/// </summary>
	public abstract class SharedVariable : IConnectionPointContainer
	{
		internal const string FolderSetting = "BEWISE_VARIABLES";
		
		internal static string Folder()
		{
			return Environment.GetEnvironmentVariable(FolderSetting) ?? Path.Combine(Path.GetTempPath(), "beWISE");
		}
		
		private readonly string path;
		private readonly string defaultText;
		/// <summary>
		/// The text last written here or raised as a change; the poll raises Changed when the
		/// file holds another.
		/// </summary>
		private string seen;
		private readonly SynchronizationContext context = SynchronizationContext.Current;
		private readonly ConnectionPoint connectionPoint = new ConnectionPoint();
		private readonly __var_INTEGER_EventProvider eventProvider;
		private readonly Timer poll;
		
		internal SharedVariable(string name, string defaultText)
		{
			string folder = Folder();
			Directory.CreateDirectory(folder);
			this.path = Path.Combine(folder, name);
			this.defaultText = defaultText;
			this.seen = this.Read();
			this.eventProvider = new __var_INTEGER_EventProvider(this);
			this.poll = new Timer(this.Poll, null, 100, 100);
		}
		
		public event __var_INTEGER_ChangedEventHandler Changed
		{
			add { this.eventProvider.add_Changed(value); }
			remove { this.eventProvider.remove_Changed(value); }
		}
		
		public virtual void FireChanged()
		{
			this.connectionPoint.Fire();
		}
		
		/// <summary>
		/// A write goes to a temporary file that then replaces the variable's file, so a reader
		/// never sees half of it.
		/// </summary>
		protected string Text
		{
			get { return this.Read(); }
			set
			{
				lock (this)
				{
					this.seen = value;
					string temporary = this.path + "." + Guid.NewGuid().ToString("N");
					File.WriteAllText(temporary, value);
					if (File.Exists(this.path))
					{
						File.Replace(temporary, this.path, null);
					}
					else
					{
						File.Move(temporary, this.path);
					}
				}
				this.FireChanged();
			}
		}
		
		private string Read()
		{
			return File.Exists(this.path) ? File.ReadAllText(this.path) : this.defaultText;
		}
		
		private void Poll(object state)
		{
			lock (this)
			{
				string text = this.Read();
				if (text == this.seen)
				{
					return;
				}
				this.seen = text;
			}
			if (this.context != null)
			{
				this.context.Post(delegate { this.FireChanged(); }, null);
			}
			else
			{
				this.FireChanged();
			}
		}
		
		void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
		{
			ppCP = this.connectionPoint;
		}
		
		void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
		{
			throw new NotSupportedException();
		}
	}
	
	/// <summary>
	/// A variable's one connection point: Advise keeps each sink under a new cookie, Unadvise drops
	/// that sink, and Fire calls Changed on every sink still advised.
	/// </summary>
	internal sealed class ConnectionPoint : IConnectionPoint
	{
		private readonly Dictionary<int, __var_INTEGER> sinks = new Dictionary<int, __var_INTEGER>();
		private int lastCookie;
		
		public void Advise(object pUnkSink, out int pdwCookie)
		{
			lock (this.sinks)
			{
				pdwCookie = ++this.lastCookie;
				this.sinks.Add(pdwCookie, (__var_INTEGER)pUnkSink);
			}
		}
		
		public void Unadvise(int dwCookie)
		{
			lock (this.sinks)
			{
				this.sinks.Remove(dwCookie);
			}
		}
		
		internal void Fire()
		{
			__var_INTEGER[] advised;
			lock (this.sinks)
			{
				advised = this.sinks.Values.ToArray();
			}
			foreach (__var_INTEGER sink in advised)
			{
				sink.Changed();
			}
		}
		
		public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
		
		public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
		
		public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
	}
}
