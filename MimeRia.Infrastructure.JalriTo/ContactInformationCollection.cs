/*
 * Concrete, instantiable collection that the template's filter and sort methods return.
 */
namespace MimeRia.Infrastructure.JalriTo {
		public class ContactInformationCollection : ContactInformationCollectionOrmTemplate {

		public ContactInformationCollection() : base() {}

	}
}
