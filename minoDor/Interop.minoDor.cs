/*
 * Exposes a gauge control to .NET through COM interop. _ctlGauge describes the control's dual
 * dispatch interface, ctlGaugeClass binds that interface to a creatable COM class, and
 * __ctlGauge_SinkHelper carries an int cookie for an event sink. Calls on a ctlGaugeClass instance
 * are forwarded by the runtime to the underlying COM object. Object arguments are marshalled as
 * VARIANTs, the unit string as a BSTR, and bool and double values as they are. Every parameter is
 * passed by reference, so callers must pass variables rather than literals and may find them
 * changed on return.
 */
namespace minoDor {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// No class interface is generated for this helper, and it is hidden from type-library
    /// browsers; its only behaviour is implementing the __ctlGauge sink interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __ctlGauge_SinkHelper : __ctlGauge {
        
        /// <summary>
        /// The field is public so code outside the class can store and read the cookie; it stays 0
        /// until something assigns it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The constructor is internal, so only this assembly can create sink helpers.
        /// </summary>
        internal __ctlGauge_SinkHelper() {
            this.m_dwCookie = 0;
        }
    }

    /// <summary>
    /// ComImport and the fixed IID make the runtime treat this as a COM interface. Because it is
    /// dual, the declaration order of its methods sets the vtable slots, so reordering or inserting
    /// members would make early-bound calls reach the wrong native method.
    /// </summary>
    [ComImport]
    [Guid("AC43519D-1CA5-43E8-9750-0FF74AC2A3F3")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ctlGauge {
        
        /// <summary>
        /// All three VARIANT arguments travel by reference, so the control can write back into any
        /// of them.
        /// </summary>
        [DispId(1610809364)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void drawGauge([In, Out, MarshalAs(UnmanagedType.Struct)] ref object minValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object maxValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object unitOfMeasure);
        
        /// <summary>
        /// The needle value is a VARIANT, so any boxed numeric type can be passed; how it is
        /// converted is up to the control.
        /// </summary>
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setNeedleValue([In, Out, MarshalAs(UnmanagedType.Struct)] ref object value);
        
        /// <summary>
        /// This bool and the three that follow are passed by reference and marshalled as the
        /// runtime's default bool form.
        /// </summary>
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void drawUpperRedRegionColor([In, Out] ref bool value);
        
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void drawLowerRedRegionColor([In, Out] ref bool value);
        
        [DispId(1610809375)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void drawGreenRegionColor([In, Out] ref bool value);
        
        [DispId(1610809376)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void drawYellowRegionColor([In, Out] ref bool value);
        
        /// <summary>
        /// Region bounds are sent as doubles by reference, whereas the gauge minimum and maximum
        /// below are sent as VARIANTs.
        /// </summary>
        [DispId(1610809377)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setGreenRegionMaximum([In, Out] ref double value);
        
        [DispId(1610809378)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setGreenRegionMinimum([In, Out] ref double value);
        
        [DispId(1610809379)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setYellowRegionMaximum([In, Out] ref double value);
        
        [DispId(1610809380)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setYellowRegionMinimum([In, Out] ref double value);
        
        [DispId(1610809381)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setUpperRedRegionMinimum([In, Out] ref double value);
        
        [DispId(1610809382)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setLowerRedRegionMaximum([In, Out] ref double value);
        
        [DispId(1610809383)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setGaugeMinimum([In, Out, MarshalAs(UnmanagedType.Struct)] ref object value);
        
        [DispId(1610809384)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setGaugeMaximum([In, Out, MarshalAs(UnmanagedType.Struct)] ref object value);
        
        /// <summary>
        /// The string crosses as a BSTR and may be replaced by the control's value on return.
        /// </summary>
        [DispId(1610809385)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setUnitOfMeasure([In, Out, MarshalAs(UnmanagedType.BStr)] ref string value);
        
        [DispId(1610809386)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void showGaugeType([In, Out] ref bool show);
        
        /// <summary>
        /// The returned VARIANT arrives as a boxed object whose CLR type depends on what the
        /// control stores, so callers must check or convert it before use.
        /// </summary>
        [DispId(1610809387)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object getGaugeValue();
        
        /// <summary>
        /// Both bounds are taken as VARIANTs, unlike setGreenRegionMinimum and
        /// setGreenRegionMaximum, which take doubles.
        /// </summary>
        [DispId(1610809388)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setGreenRegion([In, Out, MarshalAs(UnmanagedType.Struct)] ref object minValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object maxValue);
    }

    /// <summary>
    /// Creating this class with new makes the runtime create the COM object registered under this
    /// CLSID. The ComSourceInterfaces string names the event interface, ending in the nul
    /// characters that attribute's format requires. The DispIds and signatures below must match
    /// _ctlGauge exactly.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [Guid("673FFDF2-742E-463A-86A7-9E8938E7ADC8")]
    [ComSourceInterfaces("minoDor.__ctlGauge\0\0")]
    public class ctlGaugeClass : _ctlGauge, ctlGauge, __ctlGauge_Event {
        
        /// <summary>
        /// Extern with InternalCall means the method has no managed body; the runtime dispatches
        /// the call to the COM object.
        /// </summary>
        [DispId(1610809364)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void drawGauge([In, Out, MarshalAs(UnmanagedType.Struct)] ref object minValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object maxValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object unitOfMeasure);
        
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setNeedleValue([In, Out, MarshalAs(UnmanagedType.Struct)] ref object value);
        
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void drawUpperRedRegionColor([In, Out] ref bool value);
        
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void drawLowerRedRegionColor([In, Out] ref bool value);
        
        [DispId(1610809375)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void drawGreenRegionColor([In, Out] ref bool value);
        
        [DispId(1610809376)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void drawYellowRegionColor([In, Out] ref bool value);
        
        [DispId(1610809377)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegionMaximum([In, Out] ref double value);
        
        [DispId(1610809378)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegionMinimum([In, Out] ref double value);
        
        [DispId(1610809379)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setYellowRegionMaximum([In, Out] ref double value);
        
        [DispId(1610809380)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setYellowRegionMinimum([In, Out] ref double value);
        
        [DispId(1610809381)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setUpperRedRegionMinimum([In, Out] ref double value);
        
        [DispId(1610809382)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setLowerRedRegionMaximum([In, Out] ref double value);
        
        [DispId(1610809383)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGaugeMinimum([In, Out, MarshalAs(UnmanagedType.Struct)] ref object value);
        
        [DispId(1610809384)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGaugeMaximum([In, Out, MarshalAs(UnmanagedType.Struct)] ref object value);
        
        /// <summary>
        /// The unit string is marshalled as a BSTR here too, so the signature matches the interface
        /// slot.
        /// </summary>
        [DispId(1610809385)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setUnitOfMeasure([In, Out, MarshalAs(UnmanagedType.BStr)] ref string value);
        
        [DispId(1610809386)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void showGaugeType([In, Out] ref bool show);
        
        /// <summary>
        /// The return value is a VARIANT, handed back as an object, as in the interface.
        /// </summary>
        [DispId(1610809387)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object getGaugeValue();
        
        /// <summary>
        /// This member must keep the same DispId and parameter order as _ctlGauge.setGreenRegion,
        /// or calls bound by DispId would reach a different method.
        /// </summary>
        [DispId(1610809388)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegion([In, Out, MarshalAs(UnmanagedType.Struct)] ref object minValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object maxValue);
    }
}
