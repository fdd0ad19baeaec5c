/*
 * Declares managed bindings for a COM component. Calls reach the component through the dual
 * interface IC1Awk, which C1AwkClass implements with extern members. Creating C1Awk with new gives
 * a C1AwkClass. Events travel the other way: the component calls the dispatch interface
 * _C1AwkEvents. The sink helper implements that interface and forwards each callback to a delegate
 * it holds, and those delegates have the same shapes as the .NET events on _C1AwkEvents_Event. The
 * enums give fixed integer values for setting codes.
 */
namespace C1AwkLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The runtime binds an imported dual interface by vtable slot in declaration order, so
    /// reordering or inserting members here would call the wrong slots. DispIds serve late-bound
    /// callers.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("C6EBD990-AE07-40E7-964D-CFDFD8E344A8")]
    public interface IC1Awk {
        /// <summary>
        /// -552 is the standard dispatch ID for an about box.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();

        /// <summary>
        /// C# cannot declare a named indexed property, so it appears as a SpecialName getter method
        /// taking a short index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        [SpecialName()]
        short get_FieldAt(short index);

        /// <summary>
        /// Same indexed getter pattern as get_FieldAt, with a short in and a short out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        [SpecialName()]
        short get_PosAt(short index);

        /// <summary>
        /// The expression goes to the component as a BSTR, and the result comes back as a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        [SpecialName()]
        double get_Eval([MarshalAs(UnmanagedType.BStr)] string Expression);

        /// <summary>
        /// Both accessors marshal the string as a BSTR, so a managed string crosses the boundary in
        /// either direction.
        /// </summary>
        [DispId(1)]
        string FS { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(2)]
        string L { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Read-only, with no setter in the interface.
        /// </summary>
        [DispId(3)]
        short NF { get; }

        /// <summary>
        /// An indexed read whose BSTR result becomes a managed string.
        /// </summary>
        [DispId(4)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_F(short index);
    }

    /// <summary>
    /// The coclass interface: creating a C1Awk creates a C1AwkClass.
    /// </summary>
    [ComImport()]
    [Guid("C6EBD990-AE07-40E7-964D-CFDFD8E344A8")]
    [CoClass(typeof(C1AwkClass))]
    public interface C1Awk : IC1Awk, _C1AwkEvents_Event {
    }

    /// <summary>
    /// The events of _C1AwkEvents as .NET events.
    /// </summary>
    [ComVisible(false)]
    public interface _C1AwkEvents_Event {
        /// <summary>
        /// This interface is not COM visible. It only gives managed code the five events, one for
        /// each method of _C1AwkEvents.
        /// </summary>
        event _C1AwkEvents_BeginEventHandler Begin;
        event _C1AwkEvents_ScanEventHandler Scan;
        event _C1AwkEvents_EndEventHandler End;
        event _C1AwkEvents_ErrorEventHandler Error;
        event _C1AwkEvents_VariableEventHandler Variable;
    }

    /// <summary>
    /// ComSourceInterfaces names _C1AwkEvents as the outgoing interface, and
    /// ClassInterfaceType.None means no extra class interface is generated.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(C1AwkLib._C1AwkEvents))]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("938B19C8-E6D1-4940-875A-B5216D8C9556")]
    public class C1AwkClass
       : IC1Awk, C1Awk, _C1AwkEvents_Event {
        /// <summary>
        /// extern with InternalCall means there is no managed body, so the call is dispatched to
        /// the underlying COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        [SpecialName()]
        public virtual extern short get_FieldAt(short index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        [SpecialName()]
        public virtual extern short get_PosAt(short index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        [SpecialName()]
        public virtual extern double get_Eval([MarshalAs(UnmanagedType.BStr)] string Expression);

        /// <summary>
        /// Each accessor carries its own InternalCall attribute, because the attribute applies to
        /// the accessor methods and not to the property.
        /// </summary>
        [DispId(1)]
        public virtual extern string FS { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(2)]
        public virtual extern string L { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Only a getter, which matches the read-only NF on IC1Awk.
        /// </summary>
        [DispId(3)]
        public virtual extern short NF { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_F(short index);

        /// <summary>
        /// The add and remove accessors are extern as well, so subscribing goes through the
        /// runtime's COM event support and not through a managed field.
        /// </summary>
        public virtual extern event _C1AwkEvents_BeginEventHandler Begin;
        public virtual extern event _C1AwkEvents_ScanEventHandler Scan;
        public virtual extern event _C1AwkEvents_EndEventHandler End;
        public virtual extern event _C1AwkEvents_ErrorEventHandler Error;
        public virtual extern event _C1AwkEvents_VariableEventHandler Variable;
    }
    
    /// <summary>
    /// Dispatch-only source interface.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("667716B8-5579-4BEC-826D-8D59ABCEF3A3")]
    public interface _C1AwkEvents {
        /// <summary>
        /// PreserveSig keeps the void signature as declared, so no HRESULT-to-exception translation
        /// is applied to these callbacks.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Begin();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Scan();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void End();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Error();

        /// <summary>
        /// All three arguments are by reference, so a handler can change the name, the value and
        /// the short accept flag, and the caller then reads those changes.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void Variable([MarshalAs(UnmanagedType.BStr)] ref string Variable, ref double Value, ref short Accept);
    }
    
    
    /// <summary>
    /// Each delegate matches one _C1AwkEvents method and is hidden from COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void _C1AwkEvents_BeginEventHandler();
    
    [ComVisible(false)]
    public delegate void _C1AwkEvents_ScanEventHandler();
    
    [ComVisible(false)]
    public delegate void _C1AwkEvents_EndEventHandler();
    
    [ComVisible(false)]
    public delegate void _C1AwkEvents_ErrorEventHandler();
    
    [ComVisible(false)]
    public delegate void _C1AwkEvents_VariableEventHandler([MarshalAs(UnmanagedType.BStr)] ref string Variable, ref double Value, ref short Accept);
    
    /// <summary>
    /// Every member has an explicit value, so reordering members does not change the integers they
    /// stand for.
    /// </summary>
    public enum ActionSettings {
        
        
        acScan = 0,
        
        acNextLine = 1,
        
        acClose = 2,
    }
    
    
    public enum AngleUnitSettings {
        
        
        auRadians = 0,
        
        auDegrees = 1,
    }
    
    
    /// <summary>
    /// aerNone is 0, which is also the default value of the enum.
    /// </summary>
    public enum AwkErrorSettings {
        
        
        aerNone = 0,
        
        aerCantOpen = 1,
        
        aerLineTooLong = 2,
        
        aerFieldTooLong = 3,
        
        aerBadFieldGet = 4,
        
        aerBadFieldSet = 5,
        
        aerSyntax = 6,
        
        aerBadToken = 7,
        
        aerBalance = 8,
        
        aerDivBy0 = 9,
        
        aerDomain = 10,
        
        aerSingularity = 11,
        
        aerOverflow = 12,
        
        aerPartialLoss = 13,
        
        aerTotalLoss = 14,
        
        aerUnderflow = 15,
    }
    
    
    public enum CaseSettings {
        
        
        csNone = 0,
        
        csUpper = 1,
        
        csLower = 2,
    }
    
    
    public enum FileTypeSettings {
        
        
        ftText = 0,
        
        ftBinary = 1,
        
        ftUnicode = 2,
        
        ftANSI = 3,
    }

    /// <summary>
    /// The class implements _C1AwkEvents, so it can serve as the object that receives the
    /// component's callbacks. Each callback is routed to the matching public delegate field.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _C1AwkEvents_SinkHelper : _C1AwkEvents {
        public _C1AwkEvents_BeginEventHandler m_BeginDelegate;
        public _C1AwkEvents_ScanEventHandler m_ScanDelegate;
        public _C1AwkEvents_EndEventHandler m_EndDelegate;
        public _C1AwkEvents_ErrorEventHandler m_ErrorDelegate;
        public _C1AwkEvents_VariableEventHandler m_VariableDelegate;
        /// <summary>
        /// An int cookie that starts at zero.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Only code in this assembly can construct the sink. Every delegate starts null, so each
        /// callback does nothing until a delegate is assigned.
        /// </summary>
        internal _C1AwkEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_BeginDelegate = null;
            this.m_ScanDelegate = null;
            this.m_EndDelegate = null;
            this.m_ErrorDelegate = null;
            this.m_VariableDelegate = null;
        }

        /// <summary>
        /// The null check makes a callback with no handler return quietly and not throw.
        /// </summary>
        public void Begin() {
            if ((this.m_BeginDelegate != null)) {
                this.m_BeginDelegate();
            }
        }

        public void Scan() {
            if ((this.m_ScanDelegate != null)) {
                this.m_ScanDelegate();
            }
        }

        public void End() {
            if ((this.m_EndDelegate != null)) {
                this.m_EndDelegate();
            }
        }

        public void Error() {
            if ((this.m_ErrorDelegate != null)) {
                this.m_ErrorDelegate();
            }
        }

        /// <summary>
        /// The refs are passed straight to the handler, so its changes flow back to the COM caller.
        /// With no handler, the values go back unchanged.
        /// </summary>
        public void Variable(ref string variable, ref double value, ref short accept) {
            if ((this.m_VariableDelegate != null)) {
                this.m_VariableDelegate(ref variable, ref value, ref accept);
            }
        }
    }
}
