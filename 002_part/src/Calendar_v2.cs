using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

	/// <summary>
    /// Object Calendar_v2 

    /// <para>
    /// Maintenance of a factory calendar.
    /// </para>
	/// </summary>
	public class Calendar_v2 : BusinessDataEntity {
	    /// <summary>
	    /// Row positions are the property indices used below. Row 5 marks WorkingTime as a
	    /// component ("Comp"), and index 5 is used by ListWorkingTime and _createComponentIterator.
	    /// All three must stay in step.
	    /// </summary>
	    private static string[][] s_metaData = {
	        new string[] {"Calendar_v2"},
	        new string[] {"calendarCode","string","maxLength:15","minLength:1"},
	        new string[] {"description","string","maxLength:30"},
	        new string[] {"effectivePeriodFrom","date"},
	        new string[] {"effectivePeriodTo","date"},
	        new string[] {"WorkingTime","Comp"} };

		// constant for all properties
		public static string _ALL_= "Calendar_v2.*";
		/// <summary>
		/// CALENDARCODE is used in _getPrimaryKeys, so renaming it changes the key string.
		/// </summary>
		public static string CALENDARCODE = "Calendar_v2.calendarCode";
		public static string DESCRIPTION = "Calendar_v2.description";
		public static string EFFECTIVEPERIODFROM = "Calendar_v2.effectivePeriodFrom";
		public static string EFFECTIVEPERIODTO = "Calendar_v2.effectivePeriodTo";
	    /// <summary>
	    /// Constructor for empty Calendar_v2
	    /// </summary>
		internal Calendar_v2() : base(s_metaData[0][ITEM_NAME]) {
        }

	    /// <summary>
	    /// Constructor for Calendar_v2 with key fields
	    /// </summary>
		public Calendar_v2(string p_calendarCode) : base(s_metaData[0][ITEM_NAME]) {
			// calendarCode is the identity of the calendar and can be set only here. The metadata
			// requires 1 to 15 characters.
			setCalendarCode(p_calendarCode);
        }

        /// <summary>
        /// To list and iterate all WorkingTime of the actual Calendar_v2object

        /// <para>
        /// Maintenance of a factory calendar.
        /// </para>
        /// </summary>
		public WorkingTimeIterator ListWorkingTime() {
			// The cast relies on _createComponentIterator returning a WorkingTimeIterator for
			// index 5.
			return (WorkingTimeIterator) listComponents(5);
		}

 		/// <summary>
        /// To create a new WorkingTime object

        /// <para>
        /// Maintenance of a factory calendar.
        /// </para>
        /// </summary>
        public WorkingTime CreateWorkingTime(string p_timePeriodFrom) {
			// The new entry is registered with this calendar before it is returned. Setting fields
			// on the returned object afterwards therefore affects the registered component.
			WorkingTime newObj = new WorkingTime(p_timePeriodFrom);
			createComponent(newObj);
			return newObj;
		}

 		/// <summary>
        /// To create a new WorkingTime object

        /// <para>
        /// Maintenance of a factory calendar.
        /// </para>
        /// </summary>
        public WorkingTime CreateWorkingTime() {
			// Creates an entry with no timePeriodFrom, even though that property is the key. The
			// caller cannot set it later, because its setter is private.
			WorkingTime newObj = new WorkingTime();
			createComponent(newObj);
			return newObj;
		}

 		/// <summary>
        /// To change an existing WorkingTime object

        /// <para>
        /// Maintenance of a factory calendar.
        /// </para>
        /// </summary>
        public WorkingTime ChangeWorkingTime(string p_timePeriodFrom) {
			// Only the key is set. The caller fills in the properties to change on the returned
			// object.
			WorkingTime p_key = new WorkingTime(p_timePeriodFrom);
			changeComponent(p_key);
			return p_key;
		}

 		/// <summary>
        /// To delete an existing WorkingTime object

        /// <para>
        /// Maintenance of a factory calendar.
        /// </para>
        /// </summary>
        public void DeleteWorkingTime(string p_timePeriodFrom) {
			// Deletes by key alone: a fresh entry carrying only timePeriodFrom identifies the
			// component.
			WorkingTime componentToDelete = new WorkingTime(p_timePeriodFrom);
			deleteComponent(componentToDelete);
  		}

 		/// <summary>
        /// To delete an existing WorkingTime object

        /// <para>
        /// Maintenance of a factory calendar.
        /// </para>
        /// </summary>
		public void DeleteWorkingTime(WorkingTime componentToDelete) {
			// Unlike the overload by key, this passes an entry the caller already holds.
			deleteExistingComponent(componentToDelete);
  		}

        /// <summary>
        /// Obtains the value of calendarCode property.
        /// Mandatory: yes
        /// </summary>.
        public string GetCalendarCode() {
            // Index 1 must match the calendarCode row in s_metaData.
            return getStringValue(1);
        }

	    /// <summary>
        /// Sets the value of CalendarCode property. 
        /// The property is part of the object's identity and cannot be changed.
        /// Mandatory: no
        /// </summary>
		private void setCalendarCode(string value) {
            setStringValue(1, value);
   		}

        /// <summary>
        /// Obtains the value of description property.
        /// Mandatory: no
        /// </summary>.
        public string GetDescription() {
            return getStringValue(2);
        }

        /// <summary>
        /// Sets the value of description property.
        /// Mandatory: no
        /// </summary>
		public void SetDescription(string value) {
            setStringValue(2, value);
   		}

	    /// <summary>
        /// Checks if the value of description has been set already.
        /// </summary>
		public bool HasDescription() {
            return hasValue(2);
		}

		public void UnsetDescription() {
            unsetValue(2);
		}

        /// <summary>
        /// Obtains the value of effectivePeriodFrom property.
        /// Mandatory: no
        /// </summary>.
        public DateTime GetEffectivePeriodFrom() {
            // Index 3 must match the effectivePeriodFrom row in s_metaData.
            return getDateValue(3);
        }

        /// <summary>
        /// Sets the value of effectivePeriodFrom property.
        /// Mandatory: no
        /// </summary>
		public void SetEffectivePeriodFrom(DateTime value) {
            setDateValue(3, value);
   		}

	    /// <summary>
        /// Checks if the value of effectivePeriodFrom has been set already.
        /// </summary>
		public bool HasEffectivePeriodFrom() {
            return hasValue(3);
		}

		public void UnsetEffectivePeriodFrom() {
            unsetValue(3);
		}

        /// <summary>
        /// Obtains the value of effectivePeriodTo property.
        /// Mandatory: no
        /// </summary>.
        public DateTime GetEffectivePeriodTo() {
            // Index 4 must match the effectivePeriodTo row in s_metaData.
            return getDateValue(4);
        }

        /// <summary>
        /// Sets the value of effectivePeriodTo property.
        /// Mandatory: no
        /// </summary>
		public void SetEffectivePeriodTo(DateTime value) {
            setDateValue(4, value);
   		}

	    /// <summary>
        /// Checks if the value of effectivePeriodTo has been set already.
        /// </summary>
		public bool HasEffectivePeriodTo() {
            return hasValue(4);
		}

		public void UnsetEffectivePeriodTo() {
            unsetValue(4);
		}


        /// <summary>
        /// To create an Iterator for the specified subordinate components,
        /// </summary>
		protected override BdeIterator _createComponentIterator(int index) {
			// Only index 5, the WorkingTime component row, has an iterator. Any other index
			// returns null.
			switch (index) {
			case 5 :
				return new WorkingTimeIterator();
			default :
				return null;
			}
		}

        /// <summary>
        /// An out-of-range item or property index yields null instead of an exception.
        /// </summary>
        protected override String getMetaData(int ItemIndex, int ProperyIndex) {
            try {
                return s_metaData[ItemIndex][ProperyIndex];
            } catch (Exception ) {
                return null;
            }
        }

		// this is for internal use
		internal static string _getPrimaryKeys(string sParentName) {
			string primaryKeys = "";
			primaryKeys += sParentName+CALENDARCODE+";";
			// Appends the child key qualified by "Calendar_v2.", giving
			// "Calendar_v2.WorkingTime.timePeriodFrom;".
			primaryKeys += WorkingTime._getPrimaryKeys(s_metaData[0][ITEM_NAME]+".");
			return primaryKeys;
		}	
	}
