using System;
using GalraVio.Adapter.BdeImpl;


public class ServiceCar_V2Manager : BdeManager 
{
	////////////////// Constructors /////////////////////////
  
	public ServiceCar_V2Manager() 
	{ 
	}

	/////////////////////// Exposed methods ////////////////

	//////////////////// events //////////////////////////////
  

	public void SubscribeEvent (
			GalraVio.Adapter.Bde.IPublishControl publishControl  )
	{
	  	// The publish control is cast to BusinessDataEntity, so it must be an entity object or the
	  	// cast throws InvalidCastException.
	  	_specific((BusinessDataEntity)publishControl, "SubscribeEvent");
	}

	public void UnSubscribeEvent (
			GalraVio.Adapter.Bde.IPublishControl publishControl  )
	{
	  	_specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
	}

	public void SubscribeList (
			GalraVio.Adapter.Bde.IPublishControl publishControl  )
	{
	  	_specific((BusinessDataEntity)publishControl, "SubscribeList");
	}

	/// <summary>
	/// The manager and iterator both create ServiceCar_V2, so base-class results can be cast to
	/// this type.
	/// </summary>
	protected override BusinessDataEntity _createBde() 
	{
		return new ServiceCar_V2();
	}
    
	protected override BdeIterator _createIterator()
	{
		return new ServiceCar_V2Iterator();
	}
              
	protected override string _getBdeName()
	{
		return "ServiceCar_V2";
	}
       
	/// <summary>
	/// The key string is computed once and cached in a static field shared by all managers. The
	/// unsynchronized check can run twice on first use, but both runs store the same value.
	/// </summary>
	protected override string _getPrimaryKeys()
	{
		if ( _primaryKeys == null ) 
			_primaryKeys = ServiceCar_V2._getPrimaryKeys("");
			
		return _primaryKeys;
	}

	// For fast initialization.
	private static string _primaryKeys = null;


	public ServiceCar_V2Iterator List()
	{
		// -1 is passed as the object limit, so this overload does not cap the number of vehicles
		// returned.
		return (ServiceCar_V2Iterator)base.list(-1);
	}
      
	public ServiceCar_V2Iterator List(int maxNrOfObjects )
	{
		return (ServiceCar_V2Iterator)base.list(maxNrOfObjects);
	}
           
	public ServiceCar_V2 Show(string p_serviceCarCode)
	{
		// Builds a key-only probe entity with just the service car code set, and the base lookup
		// works from it.
		return (ServiceCar_V2)base.show(new ServiceCar_V2(p_serviceCarCode));  
	}
}
          
public class ServiceCar_V2Iterator : BdeIterator 
{
	/////////////////// Constructors //////////////////////

	public ServiceCar_V2Iterator()
	{
	}


	/////////////////// Exposed methods ///////////////////

	public ServiceCar_V2 NextElement()  
	{  
		// The cast assumes the base iterator yields objects from _createBde below.
		return (ServiceCar_V2) _nextElement();
	}

	protected override BusinessDataEntity _createBde() 
	{
		return new ServiceCar_V2();
	}
}

public class ServiceCar_V2 : BusinessDataEntity
{
////////////////////// PUBLIC  ////////////////////////////

	internal ServiceCar_V2() : base (s_metaData[0][ITEM_NAME])
	{
	}

	/// <summary>
	/// The code is the only primary key and has no public setter, so it is fixed when the object is
	/// built. This form is the one Show uses for lookup.
	/// </summary>
	public ServiceCar_V2(string p_serviceCarCode) : base (s_metaData[0][ITEM_NAME])
	{
		setServiceCarCode(p_serviceCarCode);
	}
    
   
  //returns the value of property CAR_PHONE_NUMBER 
	public string GetCarPhoneNumber()
	{
		return base.getStringValue(1);         
	}
     
	//sets the value of property CAR_PHONE_NUMBER 
	public void SetCarPhoneNumber(string value)
	{
		base.setStringValue(1, value);                  
	}
   
	//returns if the property CAR_PHONE_NUMBER is set 
	public Boolean HasCarPhoneNumber()
	{
		return base.hasValue(1);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetCarPhoneNumber()
	{
		base.unsetValue(1); 
	}
   
   
  //returns the value of property DESCRIPTION 
	public string GetDescription()
	{
		// The metadata requires 1 to 30 characters, so an empty description does not pass
		// validation.
		return base.getStringValue(2);         
	}
     
	//sets the value of property DESCRIPTION 
	public void SetDescription(string value)
	{
		base.setStringValue(2, value);                  
	}
   
	//returns if the property DESCRIPTION is set 
	public Boolean HasDescription()
	{
		return base.hasValue(2);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetDescription()
	{
		base.unsetValue(2); 
	}
   
   
  //returns the value of property METER_READING_DATE 
	public DateTime GetMeterReadingDate()
	{
		return base.getDateValue(3);         
	}
     
	//sets the value of property METER_READING_DATE 
	public void SetMeterReadingDate(DateTime value)
	{
		base.setDateValue(3, value);                  
	}
   
	//returns if the property METER_READING_DATE is set 
	public Boolean HasMeterReadingDate()
	{
		return base.hasValue(3);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetMeterReadingDate()
	{
		base.unsetValue(3); 
	}
   
   
  //returns the value of property METER_READING_IN_METER_READING_UOM_UOM 
	public string GetMeterReadingInMeterReadingUOMUOM()
	{
		// Unit code for the meter value at index 5, limited to 3 characters by the metadata.
		return base.getStringValue(4);         
	}
     
	//sets the value of property METER_READING_IN_METER_READING_UOM_UOM 
	public void SetMeterReadingInMeterReadingUOMUOM(string value)
	{
		base.setStringValue(4, value);                  
	}
   
	//returns if the property METER_READING_IN_METER_READING_UOM_UOM is set 
	public Boolean HasMeterReadingInMeterReadingUOMUOM()
	{
		return base.hasValue(4);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetMeterReadingInMeterReadingUOMUOM()
	{
		base.unsetValue(4); 
	}
   
   
  //returns the value of property METER_READING_IN_METER_READING_UOM_VALUE 
	public double GetMeterReadingInMeterReadingUOMValue()
	{
		// The metadata declares this field as decimal with 8 total digits and 0 fraction digits,
		// so whole numbers up to 99999999 fit. It is exposed here as double.
		return base.getDoubleValue(5);         
	}
     
	//sets the value of property METER_READING_IN_METER_READING_UOM_VALUE 
	public void SetMeterReadingInMeterReadingUOMValue(double value)
	{
		base.setDoubleValue(5, value);                  
	}
   
	//returns if the property METER_READING_IN_METER_READING_UOM_VALUE is set 
	public Boolean HasMeterReadingInMeterReadingUOMValue()
	{
		return base.hasValue(5);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetMeterReadingInMeterReadingUOMValue()
	{
		base.unsetValue(5); 
	}
   

	//returns the value of property SERVICE_CAR_CODE 
	public string GetServiceCarCode()
	{
		// The metadata requires 1 to 10 characters.
		return base.getStringValue(6);
	}

	//sets the value of property SERVICE_CAR_CODE 
	private void setServiceCarCode(string value)
	{
		base.setStringValue(6, value);
	}

	
  //returns the value of property WAREHOUSE_CODE 
	public string GetWarehouseCode()
	{
		return base.getStringValue(7);         
	}
     
	//sets the value of property WAREHOUSE_CODE 
	public void SetWarehouseCode(string value)
	{
		// The metadata caps this at 6 characters, the same as Warehouse at index 9; the two fields
		// are stored separately.
		base.setStringValue(7, value);                  
	}
   
	//returns if the property WAREHOUSE_CODE is set 
	public Boolean HasWarehouseCode()
	{
		return base.hasValue(7);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetWarehouseCode()
	{
		base.unsetValue(7); 
	}
   
   
  //returns the value of property WAREHOUSE_DESCRIPTION 
	public string GetWarehouseDescription()
	{
		return base.getStringValue(8);         
	}
     
	//sets the value of property WAREHOUSE_DESCRIPTION 
	public void SetWarehouseDescription(string value)
	{
		base.setStringValue(8, value);                  
	}
   
	//returns if the property WAREHOUSE_DESCRIPTION is set 
	public Boolean HasWarehouseDescription()
	{
		return base.hasValue(8);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetWarehouseDescription()
	{
		base.unsetValue(8); 
	}
   
   
  //returns the value of property WAREHOUSE 
	public string GetWarehouse()
	{
		return base.getStringValue(9);         
	}
     
	//sets the value of property WAREHOUSE 
	public void SetWarehouse(string value)
	{
		base.setStringValue(9, value);                  
	}
   
	//returns if the property WAREHOUSE is set 
	public Boolean HasWarehouse()
	{
		return base.hasValue(9);
	}
      
	// If a property is unset, by using this method and then getting the property,
	// the value will be the null value. 
	public void UnsetWarehouse()
	{
		base.unsetValue(9); 
	}
   
////////////////////// PRIVATE  ///////////////////////////

	protected override BdeIterator _createComponentIterator(int index)
	{
		// This entity has no child components, so no index produces a component iterator.
		return null;
	}
		
	/// <summary>
	/// Any index outside the table, including a property index past the end of a short row, returns
	/// null instead of throwing. A missing facet reads the same as an absent one.
	/// </summary>
	protected override string getMetaData(int ItemIndex, int ProperyIndex)
	{
		try 
		{
	  		return s_metaData[ItemIndex][ProperyIndex];
	  	}
		catch ( Exception ){}
	    
		return null;
	}

	/// <summary>
	/// Row 0 holds only the entity name; rows 1..9 match the numeric indexes the accessors pass to
	/// the base class. Reordering a row silently moves a field onto another accessor's value, so
	/// keep indexes and rows in step.
	/// </summary>
	private static string[][] s_metaData = 
	{
		//item  0
		new string[] {"ServiceCar_V2"
				  },  
		//property 1
		new string[] {	"carPhoneNumber",
					"string",
					"maxLength:15"
				  },  
		//property 2
		new string[] {	"description",
					"string",
					"maxLength:30",
					"minLength:1"
				  },  
		//property 3
		new string[] {	"meterReadingDate",
					"date"  
				  },  
		//property 4
		new string[] {	"meterReadingInMeterReadingUOMUOM",
					"string",
					"maxLength:3"
				  },  
		//property 5
		new string[] {	"meterReadingInMeterReadingUOMValue",
					"decimal",
					"totalDigits:8",
					"fractionDigits:0"
				  },  
		//property 6
		new string[] {	"serviceCarCode",
					"string",
					"maxLength:10",
					"minLength:1"
				  },  
		//property 7
		new string[] {	"warehouseCode",
					"string",
					"maxLength:6"
				  },  
		//property 8
		new string[] {	"warehouseDescription",
					"string",
					"maxLength:30"
				  },  
		//property 9
		new string[] {	"warehouse",
					"string",
					"maxLength:6"
				  }  
	};
	
  
	/// <summary>
	/// These field-path constants must match the names in s_metaData, prefixed with the entity
	/// name.
	/// </summary>
	public static string _ALL_ = "ServiceCar_V2.*";
	public static string CARPHONENUMBER = "ServiceCar_V2.carPhoneNumber";
	public static string DESCRIPTION = "ServiceCar_V2.description";
	public static string METERREADINGDATE = "ServiceCar_V2.meterReadingDate";
	public static string METERREADINGINMETERREADINGUOMUOM = "ServiceCar_V2.meterReadingInMeterReadingUOMUOM";
	public static string METERREADINGINMETERREADINGUOMVALUE = "ServiceCar_V2.meterReadingInMeterReadingUOMValue";
	public static string SERVICECARCODE = "ServiceCar_V2.serviceCarCode";
	public static string WAREHOUSECODE = "ServiceCar_V2.warehouseCode";
	public static string WAREHOUSEDESCRIPTION = "ServiceCar_V2.warehouseDescription";
	public static string WAREHOUSE = "ServiceCar_V2.warehouse";

	/// <summary>
	/// Builds the key list as parent prefix + "ServiceCar_V2.serviceCarCode" + ";". With "" the
	/// result is "ServiceCar_V2.serviceCarCode;". A non-empty prefix is joined directly, so it must
	/// carry its own separator.
	/// </summary>
	internal static string _getPrimaryKeys(string sParentName)
	{
	  	string sPrimKeys = "";
	  	sPrimKeys += sParentName+ SERVICECARCODE + ";";
		return sPrimKeys;
	}
}
