namespace AxePadLSActiveXLib
{
	/// <summary>Binds the wrapper to the ActiveX host stand-in (stubs/ActiveXHost).</summary>
	public class AxHost : ActiveXHost.AxHost { public AxHost(string clsid) : base(clsid) { } }
}
