using System.Collections.Generic;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

	/// <summary>
	/// <para>
    /// Business Data Entity - Manager class - for BDE Calendar_v2  
	/// </para> 
	/// </summary>
public class Calendar_v2Manager : BdeManager {

    public Calendar_v2Manager () : base() {
    }

    protected override string _getPrimaryKeys() {
        // Built once and then shared by all managers through the static field. With an empty
        // parent it yields "Calendar_v2.calendarCode;Calendar_v2.WorkingTime.timePeriodFrom;".
        if (_primaryKeys == null) _primaryKeys = Calendar_v2._getPrimaryKeys("");
        return _primaryKeys;
    }

    static string _primaryKeys = null;


    /// <summary>
    /// Create a new Calendar_v2BDE object
    /// </summary>
    protected override BusinessDataEntity _createBde() {
        return new Calendar_v2();
    }

    /// <summary>
    /// Create a new Iterator for Calendar_v2BDE
    /// </summary>
    protected override BdeIterator _createIterator() {
        return new Calendar_v2Iterator();
    }

    /// <summary>
    /// To be used by the _getBdeName() method implemented in every generated Bde class
    /// </summary>
    protected override string _getBdeName() {
        return "Calendar_v2";
    }

    /// <summary>
    /// PushChange with one business data entity
    /// </summary>
    public void Change(Calendar_v2 p_bde) {
        change(p_bde);
    }

    /// <summary>
    /// PushChange with one business data entity
    /// </summary>
    public void Create(Calendar_v2 p_bde) {
        create(p_bde);
    }

    /// <summary>
    /// delete a business data entity
    /// </summary>
    public void Delete(string p_calendarCode) {
        // Builds an entity that carries only the calendar code, enough to identify the calendar to
        // delete.
        _delete(new Calendar_v2(p_calendarCode));
    }

    /// <summary>
    /// delete an existing business data entity
    /// </summary>
    public void Delete(Calendar_v2 p_bde) {
        _delete(p_bde);
    }
    /// <summary>
    /// listAll
    /// </summary>
    public Calendar_v2Iterator List() {
        // Passes -1 in place of a count. The overload below forwards the caller's maximum
        // unchanged.
        return (Calendar_v2Iterator) list(-1);
    }

    /// <summary>
    /// listAll with a maxNumber of objects to be returned
    /// </summary>
    public Calendar_v2Iterator List(int maxNrOfObjects) {
        return (Calendar_v2Iterator) list(maxNrOfObjects);
    }

    /// <summary>
    /// show a business data entity
    /// </summary>
    public Calendar_v2 Show(string p_calendarCode) {
        // Only the key is filled in. The returned object is the result of show, not this key
        // object.
        return (Calendar_v2) show(new Calendar_v2(p_calendarCode));
    }

    /// <summary>
    /// EventTopic
    /// </summary>

    public void SubscribeEvent(IPublishControl publishControl) {
        // publishControl must also be a BusinessDataEntity, or this cast throws
        // InvalidCastException. The same holds for the other subscription methods.
        _specific((BusinessDataEntity)publishControl, "SubscribeEvent");
    }
    /// <summary>
    /// ListTopic
    /// </summary>

    public void SubscribeList(IPublishControl publishControl) {
        _specific((BusinessDataEntity)publishControl, "SubscribeList");
    }

    /// <summary>
    /// There is no matching unsubscribe for the list topic here; only the event topic can be
    /// unsubscribed.
    /// </summary>
    public void UnSubscribeEvent(IPublishControl publishControl) {
        _specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
    }

}

//end of BdeManager
