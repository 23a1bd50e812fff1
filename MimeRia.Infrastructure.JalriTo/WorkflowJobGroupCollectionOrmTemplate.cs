/*
 * Provides a typed collection of WorkflowJobGroup items over OrmLib.CollectionTemplate. Find
 * methods walk List in order and return the first item that the base Match accepts against the
 * search value, or null. Filter methods copy each such item into a new WorkflowJobGroupCollection
 * and leave this one unchanged. Sort methods reorder this collection in place and return it. Every
 * route that takes a typed ID or name ends in one of these loops.
 */
namespace MimeRia.Infrastructure.JalriTo{
	using System;

	using OrmLib;
	
	/// <summary>
	/// This class is the base class for any <see cref="WorkflowJobGroupCollection"/> implementation. It provides typed methods to add, find, filter and sort the items of the collection.
	/// </summary>
	[OrmLib.TypedCollectionAttribute(typeof(WorkflowJobGroup))]
	public abstract class WorkflowJobGroupCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		/// <summary>
		/// Passes typeof(WorkflowJobGroup) to the base constructor. The class is abstract, so an
		/// instance always comes from a derived type.
		/// </summary>
		public WorkflowJobGroupCollectionOrmTemplate() : base(typeof (WorkflowJobGroup)) {}
		public WorkflowJobGroup this[int index]
		{
			get { return (WorkflowJobGroup) List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
 
		public WorkflowJobGroupCollection FilterBy(string property, object searchValue){
			return FilterBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Builds a new collection of the items whose named property matches, in their current
		/// order. Parent is not copied here, unlike in the typed Filter methods.
		/// </summary>
		public WorkflowJobGroupCollection FilterBy(string property, object searchValue, CompareType comparer){
			WorkflowJobGroupCollection coll = new WorkflowJobGroupCollection();
			foreach (WorkflowJobGroup item in this.List) {
				if (Match(comparer, item[property], searchValue)) {
					coll.Add(item);
				}
			}
			return coll;
		}
		public WorkflowJobGroupCollection SortBy(string property){
			return SortBy(property, SortDirection.Ascending);
		}
		/// <summary>
		/// Sorts this collection in place; for example, names B,A,C become A,B,C, or C,B,A once
		/// reversed for Descending. The cast throws InvalidCastException unless the instance is a
		/// WorkflowJobGroupCollection.
		/// </summary>
		public WorkflowJobGroupCollection SortBy(string property, SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (WorkflowJobGroupCollection)this;
		}
		
		public WorkflowJobGroup FindBy(string property, object searchValue){
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Returns the first match in list order, so the result can change after a sort when
		/// several items match. It returns null when no item matches.
		/// </summary>
		public WorkflowJobGroup FindBy(string property, object searchValue, CompareType comparer){
			foreach (WorkflowJobGroup item in this.List) {
				if (Match(comparer, item[property], searchValue)) {
					return item;
				}
			}
			return null;
		}
		public int Add(WorkflowJobGroup newWorkflowJobGroup){
			return List.Add(newWorkflowJobGroup);
		}
		public WorkflowJobGroup FindByWorkflowJobGroupID(int searchValue){
			return FindByWorkflowJobGroupID(searchValue, CompareType.Equals);
		}
		public WorkflowJobGroup FindByWorkflowJobGroupID(int searchValue, CompareType comparer){
			foreach (WorkflowJobGroup item in this.List) {
				if (Match(comparer, item.WorkflowJobGroupID, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public WorkflowJobGroup FindByWorkflowJobGroupID(string searchValue) {
			// Text such as "7" is parsed to 7 before the scan. Text int.Parse rejects throws an
			// exception before any item is examined.
			return FindByWorkflowJobGroupID(int.Parse(searchValue), CompareType.Equals);
		}
		public WorkflowJobGroup FindByWorkflowJobGroupID(string searchValue, CompareType comparer) {
			return FindByWorkflowJobGroupID(int.Parse(searchValue), comparer);
		}

		public WorkflowJobGroup FindByWorkflowJobGroupName(string searchValue){
			return FindByWorkflowJobGroupName(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Matches on WorkflowJobGroupName as given. No parsing step is needed because the property
		/// and the search value are both strings.
		/// </summary>
		public WorkflowJobGroup FindByWorkflowJobGroupName(string searchValue, CompareType comparer){
			foreach (WorkflowJobGroup item in this.List) {
				if (Match(comparer, item.WorkflowJobGroupName, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public WorkflowJobGroupCollection FilterByWorkflowJobGroupID(int searchValue){
			return FilterByWorkflowJobGroupID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Returns every item with a matching ID in a new collection that carries this collection's
		/// Parent. An empty result means nothing matched.
		/// </summary>
		public WorkflowJobGroupCollection FilterByWorkflowJobGroupID(int searchValue, CompareType comparer){
			WorkflowJobGroupCollection coll = new WorkflowJobGroupCollection();
			foreach (WorkflowJobGroup item in this.List) {
				if (Match(comparer, item.WorkflowJobGroupID, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public WorkflowJobGroupCollection FilterByWorkflowJobGroupID(string searchValue) {
			return FilterByWorkflowJobGroupID(int.Parse(searchValue), CompareType.Equals);
		}
		public WorkflowJobGroupCollection FilterByWorkflowJobGroupID(string searchValue, CompareType comparer) {
			return FilterByWorkflowJobGroupID(int.Parse(searchValue), comparer);
		}

		public WorkflowJobGroupCollection FilterByWorkflowJobGroupName(string searchValue){
			return FilterByWorkflowJobGroupName(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Collects every group whose name Match accepts, so several groups can come back when
		/// names repeat. Parent is copied onto the result.
		/// </summary>
		public WorkflowJobGroupCollection FilterByWorkflowJobGroupName(string searchValue, CompareType comparer){
			WorkflowJobGroupCollection coll = new WorkflowJobGroupCollection();
			foreach (WorkflowJobGroup item in this.List) {
				if (Match(comparer, item.WorkflowJobGroupName, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public WorkflowJobGroupCollection SortByWorkflowJobGroupID(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupID"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (WorkflowJobGroupCollection)this;
		}
		public WorkflowJobGroupCollection SortByWorkflowJobGroupName(SortDirection sortDirection){
			// The sort key is named by a literal the compiler does not check. Descending order
			// reverses the ascending result.
			InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupName"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (WorkflowJobGroupCollection)this;
		}
	}
}
