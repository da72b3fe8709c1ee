/*
 * Declares the managed view of two COM dual interfaces, an axis and a color table, so .NET code
 * can drive an unmanaged component through runtime-callable wrappers. Every member is a
 * runtime-implemented stub: the CLR forwards each call to the COM object, marshaling strings as
 * BSTRs and object values as VARIANTs. The two types connect through IAdvColorTable.Axis, which
 * returns an IAdvAxis. Member order inside each interface must match the type library's vtable
 * order, since early-bound calls go by slot position, not by name or DispId.
 */
namespace AdvGraphLib {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    #pragma warning disable 1591

    /// <summary>
    /// TypeLibType 4160 is 0x1040, the FDISPATCHABLE (0x1000) and FDUAL (0x40) flags, so the
    /// interface can be called early-bound through the vtable or late-bound through IDispatch by
    /// DispId. DefaultMember lets late-bound callers that read or write the object itself reach
    /// _Name, which also carries DispId 0, the DISPID_VALUE slot.
    /// </summary>
    [ComImport()]
    [ComConversionLoss()]
    [Guid("711C443E-A1C9-4923-B1DF-3215F8FFAB43")]
    [TypeLibType(4160)]
    [DefaultMember("_Name")]
    public interface IAdvAxis {
        
        /// <summary>
        /// TypeLibFunc 64 is FUNCFLAG_FHIDDEN, which hides the property from object browsers but
        /// leaves it callable; both accessors marshal the string as a BSTR.
        /// </summary>
        [DispId(0)]
        string _Name { [return: MarshalAs(UnmanagedType.BStr)]
        [TypeLibFunc(((short)(64)))]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.BStr)]
        [TypeLibFunc(((short)(64)))]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// -800 is the stock DISPID_NAME id, which matters only to IDispatch callers; early-bound
        /// C# calls use the vtable slot.
        /// </summary>
        [DispId(-800)]
        string Name { [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(-800)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.BStr)]
        [DispId(-800)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// Getter only: the returned interface pointer is wrapped in a runtime-callable wrapper,
        /// and with no setter the ticks object cannot be replaced from managed code.
        /// </summary>
        [DispId(1)]
        IAdvTicks Ticks { [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        get;
        }

        [DispId(2)]
        IAdvLabels Labels { [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        get;
        }

        /// <summary>
        /// Maximum travels as a VARIANT, so a boxed value is converted by its type, for example a
        /// double 100.0 goes as VT_R8; which variant types the component accepts is decided on its
        /// side.
        /// </summary>
        [DispId(3)]
        object Maximum { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(4)]
        object Minimum { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(5)]
        object BaseValue { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(6)]
        string Caption { [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.BStr)]
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(7)]
        bool Visible { [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(8)]
        bool Inverted { [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(9)]
        bool Discrete { [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(10)]
        object DiscreteBase { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(11)]
        object DiscreteInterval { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(12)]
        bool Log { [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(13)]
        object LogBase { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// Hidden, read-only integer kept under the type library's lower-case name.
        /// </summary>
        [DispId(14)]
        int index { [TypeLibFunc(((short)(64)))]
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        }

        [DispId(15)]
        string FormatString { [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.BStr)]
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(16)]
        object ArcStart { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(17)]
        object ArcEnd { [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: MarshalAs(UnmanagedType.Struct)]
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(18)]
        bool AutoScale { [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// Both accessors carry the hidden flag, yet managed code can still read and write it as a
        /// plain int.
        /// </summary>
        [DispId(19)]
        int AxisType { [TypeLibFunc(((short)(64)))]
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [TypeLibFunc(((short)(64)))]
        [param: In()]
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// The AdvAlignment enum is marshaled as its underlying integer value.
        /// </summary>
        [DispId(20)]
        AdvAlignment CaptionAlignment { [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(21)]
        bool NaturalLog { [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// Sends both bounds as VARIANTs in one call, min first, instead of two separate property
        /// writes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        void SetRange([MarshalAs(UnmanagedType.Struct)] object min, [MarshalAs(UnmanagedType.Struct)] object max);
        
        /// <summary>
        /// Hidden raw pointer surfaced as IntPtr; ComConversionLoss on the interface records that
        /// its type library type could not be fully expressed in a managed signature, and the
        /// runtime does no reference counting or lifetime tracking for an IntPtr.
        /// </summary>
        [DispId(23)]
        IntPtr TheObject { [TypeLibFunc(((short)(64)))]
        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        }
    }
    
    /// <summary>
    /// Uses the same dual, dispatchable flags as IAdvAxis; with no DefaultMember, late-bound
    /// callers must name a member.
    /// </summary>
    [ComImport()]
    [ComConversionLoss()]
    [Guid("327A66E7-828D-4F2E-8445-C388124EE734")]
    [TypeLibType(4160)]
    public interface IAdvColorTable {
        
        [DispId(1)]
        bool Interpolation { [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        [DispId(2)]
        bool Visible { [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// OLE_COLOR is carried as a uint; in its plain RGB form the low three bytes are red, green
        /// and blue, so pure red is 0x000000FF and pure blue 0x00FF0000.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")]
        [DispId(3)]
        uint MissingColor { [return: ComAliasName("stdole.OLE_COLOR")]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        [param: In()]
        [param: ComAliasName("stdole.OLE_COLOR")]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        set;
        }

        /// <summary>
        /// Read-only; each read hands back a runtime-callable wrapper for the axis pointer the
        /// component returns.
        /// </summary>
        [DispId(4)]
        IAdvAxis Axis { [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4)]
        get;
        }

        /// <summary>
        /// The color comes back through an out parameter rather than a return value, and since
        /// PreserveSig is not set a failing HRESULT is thrown as a managed exception; value is sent
        /// as a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void GetColor([ComAliasName("stdole.OLE_COLOR")] [Out()] out uint Color, [In()] [MarshalAs(UnmanagedType.Struct)] object value, [In()] bool proportion = true);
        
        /// <summary>
        /// Argument order is color, value, proportion, matching GetColor without the out direction;
        /// the default of true is compiled into each caller, so changing it here affects call sites
        /// that omit it only after they are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void SetColor([In()] [ComAliasName("stdole.OLE_COLOR")] uint Color, [In()] [MarshalAs(UnmanagedType.Struct)] object value, [In()] bool proportion = true);
        
        /// <summary>
        /// The reserved int is marked Optional with no default value, so C# callers may omit it and
        /// then pass 0; the path is sent as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void SaveToFile([In()] [MarshalAs(UnmanagedType.BStr)] string filePath, [In()] [Optional()] int reserved);
        
        /// <summary>
        /// Takes the same path and reserved arguments as SaveToFile, in the same order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void LoadFromFile([In()] [MarshalAs(UnmanagedType.BStr)] string filePath, [In()] [Optional()] int reserved);
        
        /// <summary>
        /// Hidden by flag 64, like IAdvAxis.TheObject, and takes its pointer as a bare IntPtr.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [TypeLibFunc(((short)(64)))]
        void GetTheObject([Out()] IntPtr pVal);
        
        /// <summary>
        /// Read-only count; nothing on the managed side checks indexes passed to GetItem or SetItem
        /// against it, so any range rule is enforced by the component.
        /// </summary>
        [DispId(10)]
        int ItemsCount { [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
        }

        /// <summary>
        /// Reads one entry as an OLE_COLOR plus a proportion value returned as a VARIANT; a failing
        /// HRESULT, for example from an index the component rejects, surfaces as a managed
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void GetItem([In()] int index, [ComAliasName("stdole.OLE_COLOR")] [Out()] out uint Color, [MarshalAs(UnmanagedType.Struct)] [Out()] out object proportionValue);
        
        /// <summary>
        /// Color and proportionValue are Optional ref parameters, so the color is passed as a uint
        /// and the proportion as a VARIANT, each by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        void SetItem([In()] int index, [In()] [Optional()] [ComAliasName("stdole.OLE_COLOR")] ref uint Color, [In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] ref object proportionValue);
    }
}
#pragma warning restore 1591
