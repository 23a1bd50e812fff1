using System.Data;
using System.Security.Principal;

namespace MimeRia.Infrastructure.Interface
{
    /// <summary>
    /// The logged-in user's principal with the user's permission policy.
    /// </summary>
    public interface IiLevelPrincipal : IPrincipal
    {
        DataTable UserPolicy { get; set; }
    }
}
