namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>Strongly typed collection of AuthorizationType objects.</summary>
	public class AuthorizationTypeCollection : AuthorizationTypeCollectionOrmTemplate
	{
		/// <summary>Creates a new AuthorizationTypeCollection.</summary>
		public AuthorizationTypeCollection() : base()
		{
		}
	};
}
