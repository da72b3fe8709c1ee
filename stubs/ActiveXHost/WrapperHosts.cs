// STAND-IN: one AxHost per wrapper namespace, so that each wrapper's ": AxHost" binds to the host
// stand-in (a type of the enclosing namespace is found before one of "using System.Windows.Forms").
namespace AxAdvDIOLib { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
