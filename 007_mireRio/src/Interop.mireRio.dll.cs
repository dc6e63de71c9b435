namespace mireRio {
    using System.Runtime.InteropServices;
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __ctlGauge_SinkHelper : __ctlGauge
    {
        /// <summary>
        /// Starts at zero and is public, so code outside this class can set it.
        /// </summary>
        public int m_dwCookie;

        internal __ctlGauge_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("7155E63D-FBB5-44F6-915E-EF2871A5118E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _ctlGauge {
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void drawGauge();
        
        /// <summary>
        /// The value is marshaled in and back out, so the component may overwrite the caller's
        /// variable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setValue(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()]
            ref double value);
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("mireRio.__ctlGauge\0\0")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("46B6FE0E-0396-4F56-B6F5-30907069B3C1")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(32)))]
    public class ctlGaugeClass : _ctlGauge, ctlGauge, __ctlGauge_Event {
        
        /// <summary>
        /// These DispIds must stay equal to those on _ctlGauge, or calls reach the wrong member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void drawGauge();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void setValue(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()]
            ref double value);
    }
}
