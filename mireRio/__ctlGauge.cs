namespace mireRio
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("D2C1A3E4-5B76-4F18-9A2B-3C4D5E6F7081"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge
    {
    }

    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge_Event
    {
    }

    /// <summary>
    /// Coclass interface: the dispatch interface and its events together; the Guid is _ctlGauge's.
    /// </summary>
    [ComImport, Guid("7155E63D-FBB5-44F6-915E-EF2871A5118E"), CoClass(typeof(ctlGaugeClass))]
    public interface ctlGauge : _ctlGauge, __ctlGauge_Event
    {
    }
}
