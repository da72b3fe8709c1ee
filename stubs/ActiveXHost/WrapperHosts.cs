// STAND-IN: one AxHost per wrapper namespace, so that each wrapper's ": AxHost" binds to the host
// stand-in (a type of the enclosing namespace is found before one of "using System.Windows.Forms").
namespace AxAdvDIOLib { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxPrineBex { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxMitaVan { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxADVBUTTONLib { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxADVEDITLib { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxAdvGraphLib { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxADVADJUSTERLib { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxValnoTix { public abstract class AxHost : StandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
