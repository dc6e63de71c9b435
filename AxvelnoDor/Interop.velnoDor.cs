/*
 * Declares the gauge's COM contract: the dual interface _ctlGauge, whose properties and methods
 * match the managed gauge members, and the empty source interface __ctlGauge. Because of
 * ComImport, calls through _ctlGauge follow member declaration order.
 */
namespace velnoDor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The gauge's dispatch interface, with the properties and methods that AxvelnoDor.AxctlGauge
    /// forwards. Colours cross as OLE colours.
    /// </summary>
    [ComImport, Guid("B3F2C0DE-6A41-4E8B-9C55-2D7A1F0E4B11"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ctlGauge
    {
        short border { get; set; }
        string gaugeTitle { get; set; }
        bool drawGreenRegion { get; set; }
        bool drawUpperRedRegion { get; set; }
        bool drawLowerRedRegion { get; set; }
        bool drawYellowRegion { get; set; }
        /// <summary>
        /// Scale limits and region bounds are shorts here, so only whole numbers from -32768 to
        /// 32767 pass through properties; the setGauge methods take VARIANTs instead.
        /// </summary>
        short maximumValue { get; set; }
        short minimumValue { get; set; }
        string unitOfMeasure { get; set; }
        short greenRegionMinimum { get; set; }
        short greenRegionMaximum { get; set; }
        short upperRedRegionMinimum { get; set; }
        short lowerRedRegionMaximum { get; set; }
        short yellowRegionMaximum { get; set; }
        short yellowRegionMinimum { get; set; }
        uint backgroundColor { get; set; }
        uint barColor { get; set; }
        /// <summary>
        /// Each ref object crosses as an in/out VARIANT, so arguments must be assignable variables
        /// holding boxed values.
        /// </summary>
        void drawGauge(ref object minValue, ref object maxValue, ref object unitOfMeasure);
        void setNeedleValue(ref object value);
        void setGaugeMinimum(ref object value);
        void setGaugeMaximum(ref object value);
        void setUnitOfMeasure(ref string value);
        void showGaugeType(ref bool show);
        /// <summary>
        /// The value comes back boxed, and the caller must unbox it as the type actually returned.
        /// </summary>
        object getGaugeValue();
        void setGreenRegion(ref object minValue, ref object maxValue);
    }

    /// <summary>
    /// The gauge's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("C4A3D1EF-7B52-4F9C-8D66-3E8B2A1F5C22"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge
    {
    }
}
