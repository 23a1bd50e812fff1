/*
 * Provides a typed collection of Workflow items over OrmLib.CollectionTemplate, passing the item
 * type to the base and casting on read. Find methods return the first item, in list order, that
 * the base Match accepts, or null. Filter methods build a new WorkflowCollection of every such
 * item. Sort methods reorder this collection in place and return it cast to WorkflowCollection.
 */
namespace MimeRia.Infrastructure.JalriTo{
	using System;

	using OrmLib;
	
	/// <summary>
	/// This class is the base class for any <see cref="WorkflowCollection"/> implementation. It provides typed methods to add, find, filter and sort the items of the collection.
	/// </summary>
	[OrmLib.TypedCollectionAttribute(typeof(Workflow))]
	public abstract class WorkflowCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		public WorkflowCollectionOrmTemplate() : base(typeof (Workflow)) {}
		/// <summary>
		/// Reads cast to Workflow. Index assignment always throws NotSupportedException, so new
		/// items go through Add.
		/// </summary>
		public Workflow this[int index]
		{
			get { return (Workflow) List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
 
		public WorkflowCollection FilterBy(string property, object searchValue){
			return FilterBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Returns a new collection of the matching items without changing this one, and does not
		/// copy Parent onto it.
		/// </summary>
		public WorkflowCollection FilterBy(string property, object searchValue, CompareType comparer){
			WorkflowCollection coll = new WorkflowCollection();
			foreach (Workflow item in this.List) {
				if (Match(comparer, item[property], searchValue)) {
					coll.Add(item);
				}
			}
			return coll;
		}
		public WorkflowCollection SortBy(string property){
			return SortBy(property, SortDirection.Ascending);
		}
		/// <summary>
		/// Reorders this collection itself. Descending order comes from an ascending sort followed
		/// by a full reverse.
		/// </summary>
		public WorkflowCollection SortBy(string property, SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (WorkflowCollection)this;
		}
		
		public Workflow FindBy(string property, object searchValue){
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Returns the first item whose named property Match accepts, or null when none does or the
		/// list is empty.
		/// </summary>
		public Workflow FindBy(string property, object searchValue, CompareType comparer){
			foreach (Workflow item in this.List) {
				if (Match(comparer, item[property], searchValue)) {
					return item;
				}
			}
			return null;
		}
		public int Add(Workflow newWorkflow){
			return List.Add(newWorkflow);
		}
		public Workflow FindByWorkflowID(int searchValue){
			return FindByWorkflowID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Reads WorkflowID directly, so the compiler checks the property, unlike the name-based
		/// FindBy.
		/// </summary>
		public Workflow FindByWorkflowID(int searchValue, CompareType comparer){
			foreach (Workflow item in this.List) {
				if (Match(comparer, item.WorkflowID, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public Workflow FindByWorkflowID(string searchValue) {
			// int.Parse runs before the scan, so null or non-numeric text throws an exception
			// instead of returning null.
			return FindByWorkflowID(int.Parse(searchValue), CompareType.Equals);
		}
		public Workflow FindByWorkflowID(string searchValue, CompareType comparer) {
			return FindByWorkflowID(int.Parse(searchValue), comparer);
		}

		public Workflow FindByWorkflowDescription(string searchValue){
			return FindByWorkflowDescription(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// The search value is already a string, so there is no parsing overload; the text goes to
		/// Match unchanged.
		/// </summary>
		public Workflow FindByWorkflowDescription(string searchValue, CompareType comparer){
			foreach (Workflow item in this.List) {
				if (Match(comparer, item.WorkflowDescription, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public WorkflowCollection FilterByWorkflowID(int searchValue){
			return FilterByWorkflowID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Collects every matching item in list order and copies this collection's Parent onto the
		/// result.
		/// </summary>
		public WorkflowCollection FilterByWorkflowID(int searchValue, CompareType comparer){
			WorkflowCollection coll = new WorkflowCollection();
			foreach (Workflow item in this.List) {
				if (Match(comparer, item.WorkflowID, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public WorkflowCollection FilterByWorkflowID(string searchValue) {
			return FilterByWorkflowID(int.Parse(searchValue), CompareType.Equals);
		}
		public WorkflowCollection FilterByWorkflowID(string searchValue, CompareType comparer) {
			return FilterByWorkflowID(int.Parse(searchValue), comparer);
		}

		public WorkflowCollection FilterByWorkflowDescription(string searchValue){
			return FilterByWorkflowDescription(searchValue, CompareType.Equals);
		}
		public WorkflowCollection FilterByWorkflowDescription(string searchValue, CompareType comparer){
			WorkflowCollection coll = new WorkflowCollection();
			foreach (Workflow item in this.List) {
				if (Match(comparer, item.WorkflowDescription, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public WorkflowCollection SortByWorkflowID(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("WorkflowID"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (WorkflowCollection)this;
		}
		public WorkflowCollection SortByWorkflowDescription(SortDirection sortDirection){
			// The property name is a string literal the compiler does not check, so renaming
			// WorkflowDescription means editing it too.
			InnerList.Sort(new ObjectPropertyComparer("WorkflowDescription"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (WorkflowCollection)this;
		}
	}
}
