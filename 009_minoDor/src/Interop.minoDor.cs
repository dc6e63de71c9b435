namespace minoDor {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Receives the gauge's outgoing events through the __ctlGauge source interface.
    /// ClassInterfaceType.None means COM sees only the interfaces it implements, with no generated
    /// class interface. FHidden keeps it out of type-library browsers.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __ctlGauge_SinkHelper : minoDor.__ctlGauge {
        
        /// <summary>
        /// Holds the connection-point cookie for this sink's subscription. The same value must be
        /// handed back to end the subscription, so it must not be overwritten while the sink is
        /// connected.
        /// </summary>
        public int m_dwCookie;

        internal __ctlGauge_SinkHelper() {
            // Zero means the sink is not connected to any connection point yet.
            this.m_dwCookie = 0;
        }
    }

    /// <summary>
    /// Dispatch and vtable contract for the gauge. The GUID is the interface ID and must match the
    /// component's. The members must stay in this order with these DispIds, because calls through
    /// the vtable depend on position. Inserting, removing or reordering members sends calls to the
    /// wrong method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("AC43519D-1CA5-43E8-9750-0FF74AC2A3F3")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _ctlGauge {
        
        /// <summary>
        /// Each ref object crosses as an in/out VARIANT. The caller's variables must be assignable
        /// locals, since they hold whatever the component writes back once the call returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void drawGauge([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object minValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object maxValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object unitOfMeasure);
        
        /// <summary>
        /// The DispIds are not consecutive, so they must be copied exactly rather than renumbered.
        /// Here 1610809364 is followed by 1610809372.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setNeedleValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object value);
        
        /// <summary>
        /// The colour switches take a bool by reference rather than by value. Any value the
        /// component writes back replaces the caller's variable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void drawUpperRedRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void drawLowerRedRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void drawGreenRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void drawYellowRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        /// <summary>
        /// The region bounds take a plain double by reference, while the gauge limits and
        /// setGreenRegion take VARIANTs. The caller's argument type has to differ accordingly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setGreenRegionMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setGreenRegionMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setYellowRegionMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setYellowRegionMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809381)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setUpperRedRegionMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809382)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setLowerRedRegionMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        /// <summary>
        /// The gauge limits are VARIANTs, so any boxed number can be passed. How a non-numeric
        /// value is handled depends on the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setGaugeMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809384)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setGaugeMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object value);
        
        /// <summary>
        /// The unit is marshalled as a BSTR both ways. A null string crosses as a null BSTR, and
        /// the reference may come back pointing to a different string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setUnitOfMeasure([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void showGaugeType([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool show);
        
        /// <summary>
        /// The result is unboxed from whatever VARIANT type the component returns. A direct
        /// unboxing cast only succeeds when it names that exact type; for example, a boxed float
        /// cast to double throws.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809387)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object getGaugeValue();
        
        /// <summary>
        /// Sets both green bounds in one call, unlike setGreenRegionMinimum and
        /// setGreenRegionMaximum. Both arguments are in/out VARIANTs and may be rewritten by the
        /// component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setGreenRegion([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object minValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object maxValue);
    }

    /// <summary>
    /// Creatable wrapper for the gauge component. The GUID is its class ID, so `new` creates the
    /// COM object, and every extern method is forwarded to it. The ComSourceInterfaces string is a
    /// NUL-separated list of event source interfaces, and the trailing double NUL ends the list.
    /// Renaming __ctlGauge without updating this string breaks event hookup.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(32)))]
    [System.Runtime.InteropServices.GuidAttribute("673FFDF2-742E-463A-86A7-9E8938E7ADC8")]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("minoDor.__ctlGauge\0\0")]
    public class ctlGaugeClass : _ctlGauge, ctlGauge, __ctlGauge_Event {
        
        /// <summary>
        /// Each DispId here must equal the one on the matching _ctlGauge member. Otherwise
        /// late-bound calls reach a different method than early-bound ones.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void drawGauge([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object minValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object maxValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object unitOfMeasure);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setNeedleValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void drawUpperRedRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void drawLowerRedRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void drawGreenRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void drawYellowRegionColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegionMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegionMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setYellowRegionMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setYellowRegionMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809381)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setUpperRedRegionMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809382)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setLowerRedRegionMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref double value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setGaugeMinimum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809384)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setGaugeMaximum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setUnitOfMeasure([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string value);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void showGaugeType([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool show);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809387)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object getGaugeValue();
        
        /// <summary>
        /// Same in/out VARIANT rules as the interface member. Both bounds are copied back into the
        /// caller's variables after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegion([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object minValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object maxValue);
    }
}
