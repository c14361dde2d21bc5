/*
 * Holds the manager for Employee_v2 together with two helper types: SkillBySerializedItem and the
 * iterator that yields Skill children. SkillBySerializedItem works like Employee_v2, but fills its
 * metadata table and name constants in a static constructor. The manager turns typed calls into
 * the base class's change, create, _delete, list, show and named _specific operations, building
 * key-only entities where only a code is given.
 */
using System;
using GalraVio.Adapter.BdeImpl;

public class SkillBySerializedItem : BusinessDataEntity {

	private static string[][] s_metaData;
	
	public static string _ALL_;
	public static string SERIALIZEDITEMGROUP;
	public static string SERIALIZEDITEMGROUPDESCRIPTION;
	public static string SKILLFACTOR;
	
	/// <summary>
	/// The static constructor below has finished before this base call reads s_metaData, because C#
	/// runs it before the first instance is created.
	/// </summary>
	internal SkillBySerializedItem() : base(s_metaData[0][ITEM_NAME]) {}

	public SkillBySerializedItem(string p_serializedItemGroup) : base(s_metaData[0][ITEM_NAME]) {
		setSerializedItemGroup(p_serializedItemGroup);
	}

	
	public string GetSerializedItemGroup() {
		return getStringValue(1);
	}

	/// <summary>
	/// Private, like Employee_v2.setEmployeeCode; serializedItemGroup is the key that
	/// _getPrimaryKeys returns.
	/// </summary>
	private void setSerializedItemGroup(string value) {
		setStringValue(1, value);
	}

	
	public string GetSerializedItemGroupDescription() {
		return getStringValue(2);
	}

	public void SetSerializedItemGroupDescription(string value) {
		setStringValue(2, value);
	}

	public bool HasSerializedItemGroupDescription() {
		return hasValue(2);
	}

	public void UnsetSerializedItemGroupDescription() {
		unsetValue(2);
	}

	
	public double GetSkillFactor() {
		return getDoubleValue(3);
	}

	public void SetSkillFactor(double value) {
		setDoubleValue(3, value);
	}

	public bool HasSkillFactor() {
		return hasValue(3);
	}

	public void UnsetSkillFactor() {
		unsetValue(3);
	}

	protected override BdeIterator _createComponentIterator(int index) {
		return null;
	}
	
	/// <summary>
	/// Row 3 has four entries, so getMetaData(3, 3) returns "fractionDigits:2" and getMetaData(3,
	/// 4) returns null.
	/// </summary>
	protected override string getMetaData(int ItemIndex, int ProperyIndex) {
		try {
			return s_metaData[ItemIndex][ProperyIndex];
		} catch (Exception) {
			return null;
		}
	}

	internal static string _getPrimaryKeys(string sParentName) {
		return sParentName + SERIALIZEDITEMGROUP + ";";
	}

	static SkillBySerializedItem() {
		// This local variable shadows the static field; the table is only published when assigned
		// at the end.
		string[][] s_metaData = new String[4][];

		s_metaData[0] = new String[] {	"SkillBySerializedItem"}; 
		s_metaData[1] = new String[] {	"serializedItemGroup",
										"string",
										"maxLength:6"}; 
		s_metaData[2] = new String[] {	"serializedItemGroupDescription",
										"string",
										"maxLength:30"}; 
		// totalDigits 3 with fractionDigits 2 describes values up to 9.99.
		s_metaData[3] = new String[] {	"skillFactor",
										"decimal",
										"totalDigits:3",
										"fractionDigits:2"}; 

		SkillBySerializedItem.s_metaData = s_metaData;
		
		_ALL_ = "SkillBySerializedItem.*";
		SERIALIZEDITEMGROUP = "SkillBySerializedItem.serializedItemGroup";
		SERIALIZEDITEMGROUPDESCRIPTION = "SkillBySerializedItem.serializedItemGroupDescription";
		SKILLFACTOR = "SkillBySerializedItem.skillFactor";
	}
}

public class SkillIterator : BdeIterator {

	public SkillIterator()	{
	}

	public Skill NextElement() {
		return (Skill) _nextElement();
	}
	
	/// <summary>
	/// Supplies blank Skill instances for the base iterator to populate.
	/// </summary>
	protected override BusinessDataEntity _createBde() {
		return new Skill();
	}

}

public class Employee_v2Manager : BdeManager {

	public Employee_v2Manager() : base() {}

	public void Change(Employee_v2 p_bde) {
		change(p_bde);
	}

	public void Create(Employee_v2 p_bde) {
		create(p_bde);
	}

	public void CreateRef(Employee_v2 p_bde) {
		// CreateRef, DeleteRef and the publish and subscribe methods are passed to _specific by
		// these exact strings.
		_specific(p_bde, "CreateRef");
	}

	public void Delete(Employee_v2 p_bde) {
		_delete(p_bde);
	}

	public void Delete(string p_employeeCode) {
		// Only the key is set on the entity passed to _delete.
		_delete(new Employee_v2(p_employeeCode));
	}

	public void DeleteRef(Employee_v2 p_bde) {
		_specific(p_bde, "DeleteRef");
	}

	public Employee_v2Iterator List() {
		return (Employee_v2Iterator) list(-1);
	}

	public Employee_v2Iterator List(int maxNrOfObjects) {
		return (Employee_v2Iterator) list(maxNrOfObjects);
	}

	public void PublishChanges(Employee_v2 p_bde) {
		_specific(p_bde, "PublishChanges");
	}

	public void PublishList(Employee_v2 p_bde) {
		_specific(p_bde, "PublishList");
	}

	public Employee_v2 Show(string p_employeeCode) {
		return (Employee_v2) show(new Employee_v2(p_employeeCode));
	}

	public void UnpublishChanges(Employee_v2 p_bde) {
		_specific(p_bde, "UnpublishChanges");
	}

	public void SubscribeEvent(GalraVio.Adapter.Bde.IPublishControl publishControl) {
		// Throws InvalidCastException when the IPublishControl is not also a BusinessDataEntity.
		_specific((BusinessDataEntity) publishControl, "SubscribeEvent");
	}

	public void UnSubscribeEvent(GalraVio.Adapter.Bde.IPublishControl publishControl) {
		_specific((BusinessDataEntity) publishControl, "UnSubscribeEvent");
	}

	public void SubscribeList(GalraVio.Adapter.Bde.IPublishControl publishControl) {
		_specific((BusinessDataEntity) publishControl, "SubscribeList");
	}

	protected override BusinessDataEntity _createBde() {
		return new Employee_v2();
	}

	protected override BdeIterator _createIterator() {
		return new Employee_v2Iterator();
	}

	protected override string _getBdeName() {
		return "Employee_v2";
	}

	protected override string _getPrimaryKeys() {
		// Computed on first call and then kept in the static field, so every manager instance
		// shares it.
		if (_primaryKeys == null)
			_primaryKeys = Employee_v2._getPrimaryKeys("");
		return _primaryKeys;
	}

	private static string _primaryKeys = null;
}
