/*
 * Exposes a COM gauge control as a Windows Forms control by subclassing AxHost. The base class
 * creates the control from the class id passed to the constructor, and AttachInterfaces stores the
 * control's velnoDor._ctlGauge interface in ocx. Every property and method checks that ocx is set,
 * throws InvalidActiveXStateException if it is not, and otherwise forwards the call unchanged,
 * except that colors pass through AxHost's OLE color converters. CreateSink connects an
 * AxctlGaugeEventMulticaster to the control's velnoDor.__ctlGauge connection point, and DetachSink
 * disconnects it through the saved cookie.
 */
using System;
using System.Drawing;
[assembly: System.Reflection.AssemblyVersionAttribute("1.0.0.0")]

namespace AxvelnoDor
{
    
    /// <summary>
    /// DesignTimeVisible lets the designer show the control, and the Clsid attribute repeats the id
    /// that the constructor passes to AxHost, so both must be changed together.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{2d485a91-dc8d-48d8-9ffe-1638cdf6f59a}")]
    public class AxctlGauge : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds; every member below tests this field before
        /// calling the control.
        /// </summary>
        private velnoDor._ctlGauge ocx;
        /// <summary>
        /// Created in CreateSink and handed to the connection point as the sink object; this class
        /// only holds the reference.
        /// </summary>
        private AxctlGaugeEventMulticaster eventMulticaster;
        /// <summary>
        /// Returned by connecting the sink in CreateSink and used by DetachSink to disconnect it;
        /// it stays null if that connection threw.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// AxHost uses this id to create the COM control; until then ocx is null and every member
        /// throws.
        /// </summary>
        public AxctlGauge() : 
                base("2d485a91-dc8d-48d8-9ffe-1638cdf6f59a")
        {
        }

        /// <summary>
        /// The DispId values run one per member, from 1745027072 for barColor up to 1745027088 for
        /// border. Hidden serialization keeps the designer from writing these values into form
        /// code, so they must be set at run time once the control exists.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027088)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short border
        {
            get
            {
                // Members throw InvalidActiveXStateException rather than returning a default when
                // the control is missing. ActiveXInvokeKind records whether a get, set or method
                // call failed, so the exception points to the exact access.
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("border", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The short comes straight from the control with no range check here; any value
                // from -32768 to 32767 passes through.
                return this.ocx.border;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("border", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.border = value;
            }
        }
        
        /// <summary>
        /// Strings are passed to and from the control as they are; a null title is not replaced
        /// with an empty string before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027087)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string gaugeTitle
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("gaugeTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.gaugeTitle;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("gaugeTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.gaugeTitle = value;
            }
        }
        
        /// <summary>
        /// The draw flags for the green, upper red, lower red and yellow regions are separate bool
        /// properties with the same guarded forwarding; no check here ties a flag to its region
        /// bounds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027086)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool drawGreenRegion
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawGreenRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.drawGreenRegion;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawGreenRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.drawGreenRegion = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027085)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool drawUpperRedRegion
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawUpperRedRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.drawUpperRedRegion;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawUpperRedRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.drawUpperRedRegion = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027084)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool drawLowerRedRegion
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawLowerRedRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.drawLowerRedRegion;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawLowerRedRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.drawLowerRedRegion = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027083)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool drawYellowRegion
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawYellowRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.drawYellowRegion;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawYellowRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.drawYellowRegion = value;
            }
        }
        
        /// <summary>
        /// maximumValue and minimumValue are set independently, so this wrapper does not enforce
        /// that the minimum stays below the maximum.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027082)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short maximumValue
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("maximumValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.maximumValue;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("maximumValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.maximumValue = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027081)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short minimumValue
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("minimumValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.minimumValue;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("minimumValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.minimumValue = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027080)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string unitOfMeasure
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("unitOfMeasure", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.unitOfMeasure;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("unitOfMeasure", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.unitOfMeasure = value;
            }
        }
        
        /// <summary>
        /// The region bounds are plain shorts forwarded one at a time; no check here keeps each
        /// region's minimum at or below its maximum or inside the gauge range.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027079)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short greenRegionMinimum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("greenRegionMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.greenRegionMinimum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("greenRegionMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.greenRegionMinimum = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027078)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short greenRegionMaximum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("greenRegionMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.greenRegionMaximum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("greenRegionMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.greenRegionMaximum = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027077)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short upperRedRegionMinimum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("upperRedRegionMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.upperRedRegionMinimum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("upperRedRegionMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.upperRedRegionMinimum = value;
            }
        }
        
        /// <summary>
        /// Only a maximum is exposed for the lower red region and only a minimum for the upper red
        /// region.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027076)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short lowerRedRegionMaximum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("lowerRedRegionMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.lowerRedRegionMaximum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("lowerRedRegionMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.lowerRedRegionMaximum = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027075)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short yellowRegionMaximum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yellowRegionMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.yellowRegionMaximum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yellowRegionMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.yellowRegionMaximum = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027074)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short yellowRegionMinimum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yellowRegionMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.yellowRegionMinimum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yellowRegionMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.yellowRegionMinimum = value;
            }
        }
        
        /// <summary>
        /// ComAliasName marks the COM side as a 32-bit unsigned OLE color, while .NET callers see
        /// System.Drawing.Color.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [System.Runtime.InteropServices.DispIdAttribute(1745027073)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color backgroundColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("backgroundColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor turns the control's unsigned OLE color into a Color. OLE
                // colors put red in the low byte, so 0x000000FF becomes Color.FromArgb(255, 0, 0).
                return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.backgroundColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("backgroundColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The reverse conversion packs the Color back into an OLE value; for example,
                // Color.Red is sent as 255. Alpha is not part of an OLE color, so transparency set
                // here does not reach the control.
                this.ocx.backgroundColor = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Uses the same OLE color conversion in both directions as backgroundColor.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color barColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("barColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.barColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("barColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.barColor = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// The three arguments are boxed objects passed by ref, so the caller must supply
        /// variables, not literals, and any value the control writes back reaches those variables.
        /// </summary>
        public virtual void drawGauge(ref object minValue, ref object maxValue, ref object unitOfMeasure)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("drawGauge", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The same variables given by the caller go to the COM call, so there is no copy
            // between wrapper and control.
            this.ocx.drawGauge(ref minValue, ref maxValue, ref unitOfMeasure);
        }
        
        /// <summary>
        /// Takes the value as a ref object, so callers box a number into a variable first; what
        /// types the control accepts is decided by the control.
        /// </summary>
        public virtual void setNeedleValue(ref object value)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("setNeedleValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Forwarded without any check against minimumValue or maximumValue; range handling, if
            // any, happens in the control.
            this.ocx.setNeedleValue(ref value);
        }
        
        /// <summary>
        /// setGaugeMinimum and setGaugeMaximum take boxed ref values as methods, while minimumValue
        /// and maximumValue are typed short properties. Both paths reach ocx, but this class does
        /// not link them.
        /// </summary>
        public virtual void setGaugeMinimum(ref object value)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("setGaugeMinimum", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setGaugeMinimum(ref value);
        }
        
        /// <summary>
        /// Uses the same ref object pattern as setGaugeMinimum, so the caller's variable can be
        /// changed by the control.
        /// </summary>
        public virtual void setGaugeMaximum(ref object value)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("setGaugeMaximum", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setGaugeMaximum(ref value);
        }
        
        /// <summary>
        /// Unlike the other setters, this one takes a string by ref instead of a boxed object.
        /// </summary>
        public virtual void setUnitOfMeasure(ref string value)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("setUnitOfMeasure", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setUnitOfMeasure(ref value);
        }
        
        /// <summary>
        /// The bool is passed by ref, so the caller needs a bool variable rather than a constant.
        /// </summary>
        public virtual void showGaugeType(ref bool show)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("showGaugeType", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.showGaugeType(ref show);
        }
        
        /// <summary>
        /// Returns whatever object the control produces, so callers must cast or unbox it; the
        /// wrapper does not convert it to short.
        /// </summary>
        public virtual object getGaugeValue()
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("getGaugeValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The control's return value is passed through unchanged, including null if the
            // control returns none.
            return this.ocx.getGaugeValue();
        }
        
        /// <summary>
        /// Sets both green bounds in one call with boxed ref values, as an alternative to the
        /// separate greenRegionMinimum and greenRegionMaximum properties.
        /// </summary>
        public virtual void setGreenRegion(ref object minValue, ref object maxValue)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("setGreenRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setGreenRegion(ref minValue, ref maxValue);
        }
        
        /// <summary>
        /// AxHost calls this override to hook up events, so it depends on ocx having been set by
        /// AttachInterfaces first. If ocx is null, the connection attempt throws and the catch
        /// below absorbs it.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // A new multicaster is built on each call and given this wrapper, so the events it
                // relays can be tied back to this control.
                this.eventMulticaster = new AxctlGaugeEventMulticaster(this);
                // ConnectionPointCookie finds the connection point for the velnoDor.__ctlGauge
                // event interface on the control and advises the multicaster as its sink. The
                // cookie it returns is the only handle DetachSink has for undoing this.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(velnoDor.__ctlGauge));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Undoes CreateSink; AxHost calls it when the control's events are being released.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink never stored a cookie, this line throws on null and the catch
                // below absorbs it, so detaching always returns quietly.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this override once the COM object exists so that the wrapper can store its
        /// typed interface.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // The cast fails if the object from GetOcx does not implement velnoDor._ctlGauge.
                // The exception is caught, ocx stays null, and from then on every property and
                // method throws InvalidActiveXStateException.
                this.ocx = (velnoDor._ctlGauge)this.GetOcx();
            }
            catch (System.Exception)
            {
            }
        }
    }
}
