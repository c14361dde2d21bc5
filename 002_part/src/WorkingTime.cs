using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

	/// <summary>
    /// Object WorkingTime 

	/// </summary>
	public class WorkingTime : BusinessDataEntity {
	    /// <summary>
	    /// Row 0 holds the item name. Each later row's position is the index passed to the value
	    /// accessors below (capacityPercentage is 1, workingTimeDescription is 7). Reordering or
	    /// inserting rows silently remaps every getter and setter.
	    /// </summary>
	    private static string[][] s_metaData = {
	        new string[] {"WorkingTime"},
	        new string[] {"capacityPercentage","long","totalDigits:3"},
	        new string[] {"efficiencyFactor","decimal","totalDigits:4","fractionDigits:2","pattern:\\-?[1-9]{1}([0-9]{0,})"},
	        new string[] {"timePeriodDate","date"},
	        new string[] {"timePeriodDuration","string","maxLength:24"},
	        new string[] {"timePeriodFrom","string","maxLength:19","minLength:1"},
	        new string[] {"timePeriodTo","string","maxLength:19","minLength:1"},
	        new string[] {"workingTimeDescription","string","maxLength:30"} };

		// constant for all properties
		public static string _ALL_= "WorkingTime.*";
		/// <summary>
		/// These qualified names take the form "WorkingTime.&lt;property&gt;". _getPrimaryKeys
		/// builds on TIMEPERIODFROM, so renaming it changes the key string.
		/// </summary>
		public static string CAPACITYPERCENTAGE = "WorkingTime.capacityPercentage";
		public static string EFFICIENCYFACTOR = "WorkingTime.efficiencyFactor";
		public static string TIMEPERIODDATE = "WorkingTime.timePeriodDate";
		public static string TIMEPERIODDURATION = "WorkingTime.timePeriodDuration";
		public static string TIMEPERIODFROM = "WorkingTime.timePeriodFrom";
		public static string TIMEPERIODTO = "WorkingTime.timePeriodTo";
		public static string WORKINGTIMEDESCRIPTION = "WorkingTime.workingTimeDescription";
	    /// <summary>
	    /// Constructor for empty WorkingTime
	    /// </summary>
		internal WorkingTime() : base(s_metaData[0][ITEM_NAME]) {
        }

	    /// <summary>
	    /// Constructor for WorkingTime with key fields
	    /// </summary>
		public WorkingTime(string p_timePeriodFrom) : base(s_metaData[0][ITEM_NAME]) {
			// timePeriodFrom is the identity of a working-time entry. It can be set only here,
			// because its setter is private. The metadata requires at least one character.
			setTimePeriodFrom(p_timePeriodFrom);
        }

        /// <summary>
        /// Obtains the value of capacityPercentage property.
        /// Mandatory: no
        /// </summary>.
        public long GetCapacityPercentage() {
            // Index 1 must match the capacityPercentage row in s_metaData.
            return getLongValue(1);
        }

        /// <summary>
        /// Sets the value of capacityPercentage property.
        /// Mandatory: no
        /// </summary>
		public void SetCapacityPercentage(long value) {
            setLongValue(1, value);
   		}

	    /// <summary>
        /// Checks if the value of capacityPercentage has been set already.
        /// </summary>
		public bool HasCapacityPercentage() {
            return hasValue(1);
		}

		/// <summary>
		/// Unlike the setter, this clears the value so that HasCapacityPercentage reports it as not
		/// set.
		/// </summary>
		public void UnsetCapacityPercentage() {
            unsetValue(1);
		}

        /// <summary>
        /// Obtains the value of efficiencyFactor property.
        /// Mandatory: no
        /// </summary>.
        public double GetEfficiencyFactor() {
            // Index 2 must match the efficiencyFactor row in s_metaData.
            return getDoubleValue(2);
        }

        /// <summary>
        /// Sets the value of efficiencyFactor property.
        /// Mandatory: no
        /// </summary>
		public void SetEfficiencyFactor(double value) {
            setDoubleValue(2, value);
   		}

	    /// <summary>
        /// Checks if the value of efficiencyFactor has been set already.
        /// </summary>
		public bool HasEfficiencyFactor() {
            return hasValue(2);
		}

		public void UnsetEfficiencyFactor() {
            unsetValue(2);
		}

        /// <summary>
        /// Obtains the value of timePeriodDate property.
        /// Mandatory: no
        /// </summary>.
        public DateTime GetTimePeriodDate() {
            // Index 3 must match the timePeriodDate row in s_metaData.
            return getDateValue(3);
        }

        /// <summary>
        /// Sets the value of timePeriodDate property.
        /// Mandatory: no
        /// </summary>
		public void SetTimePeriodDate(DateTime value) {
            setDateValue(3, value);
   		}

	    /// <summary>
        /// Checks if the value of timePeriodDate has been set already.
        /// </summary>
		public bool HasTimePeriodDate() {
            return hasValue(3);
		}

		public void UnsetTimePeriodDate() {
            unsetValue(3);
		}

        /// <summary>
        /// Obtains the value of timePeriodDuration property.
        /// Mandatory: no
        /// </summary>.
        public string GetTimePeriodDuration() {
            // Index 4 must match the timePeriodDuration row in s_metaData. The metadata allows up
            // to 24 characters.
            return getStringValue(4);
        }

        /// <summary>
        /// Sets the value of timePeriodDuration property.
        /// Mandatory: no
        /// </summary>
		public void SetTimePeriodDuration(string value) {
            setStringValue(4, value);
   		}

	    /// <summary>
        /// Checks if the value of timePeriodDuration has been set already.
        /// </summary>
		public bool HasTimePeriodDuration() {
            return hasValue(4);
		}

		public void UnsetTimePeriodDuration() {
            unsetValue(4);
		}

        /// <summary>
        /// Obtains the value of timePeriodFrom property.
        /// Mandatory: yes
        /// </summary>.
        public string GetTimePeriodFrom() {
            // Index 5 is the key property, and it has no Set, Has or Unset method.
            return getStringValue(5);
        }

	    /// <summary>
        /// Sets the value of TimePeriodFrom property. 
        /// The property is part of the object's identity and cannot be changed.
        /// Mandatory: no
        /// </summary>
		private void setTimePeriodFrom(string value) {
            // Private, so the key cannot change after construction.
            setStringValue(5, value);
   		}

        /// <summary>
        /// Obtains the value of timePeriodTo property.
        /// Mandatory: yes
        /// </summary>.
        public string GetTimePeriodTo() {
            // Index 6 must match the timePeriodTo row in s_metaData. The metadata requires 1 to 19
            // characters.
            return getStringValue(6);
        }

        /// <summary>
        /// Sets the value of timePeriodTo property.
        /// Mandatory: no
        /// </summary>
		public void SetTimePeriodTo(string value) {
            setStringValue(6, value);
   		}

	    /// <summary>
        /// Checks if the value of timePeriodTo has been set already.
        /// </summary>
		public bool HasTimePeriodTo() {
            return hasValue(6);
		}

		public void UnsetTimePeriodTo() {
            unsetValue(6);
		}

        /// <summary>
        /// Obtains the value of workingTimeDescription property.
        /// Mandatory: no
        /// </summary>.
        public string GetWorkingTimeDescription() {
            // Index 7 must match the workingTimeDescription row in s_metaData.
            return getStringValue(7);
        }

        /// <summary>
        /// Sets the value of workingTimeDescription property.
        /// Mandatory: no
        /// </summary>
		public void SetWorkingTimeDescription(string value) {
            setStringValue(7, value);
   		}

	    /// <summary>
        /// Checks if the value of workingTimeDescription has been set already.
        /// </summary>
		public bool HasWorkingTimeDescription() {
            return hasValue(7);
		}

		public void UnsetWorkingTimeDescription() {
            unsetValue(7);
		}


        /// <summary>
        /// To create an Iterator for the specified subordinate components,
        /// </summary>
		protected override BdeIterator _createComponentIterator(int index) {
			// WorkingTime has no "Comp" rows in its metadata, so there are no subordinate
			// components to iterate for any index.
			return null;
		}

        /// <summary>
        /// An out-of-range item or property index yields null instead of an exception. Callers see
        /// null as "no such metadata".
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
			// sParentName is prepended as-is, so it must already end in a dot. For example,
			// "Calendar_v2." gives "Calendar_v2.WorkingTime.timePeriodFrom;".
			string primaryKeys = "";
			primaryKeys += sParentName+TIMEPERIODFROM+";";
			return primaryKeys;
		}	
	}
