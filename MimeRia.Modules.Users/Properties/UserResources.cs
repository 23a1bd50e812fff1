/*
 * Serves the user manager dialogs' icons by reading named objects from the module's embedded
 * resource table on every property read.
 */
using System.Drawing;
using System.Resources;

namespace MimeRia.Modules.Users.Properties
{
    /// <summary>The user manager's dialog icons (UserResources.resx).</summary>
    internal static class UserResources
    {
        /// <summary>
        /// The base name must match the embedded resource's full name in this assembly, or each
        /// lookup throws MissingManifestResourceException.
        /// </summary>
        private static readonly ResourceManager resources = new ResourceManager("MimeRia.Modules.Users.Properties.UserResources", typeof(UserResources).Assembly);

        /// <summary>
        /// A name that isn't in the table gives null; an entry that isn't an icon throws at the
        /// cast.
        /// </summary>
        private static Icon Get(string name) { return (Icon)resources.GetObject(name); }

        internal static Icon NewUser { get { return Get("NewUser"); } }
        internal static Icon DuplicateUser { get { return Get("DuplicateUser"); } }
        internal static Icon EditUser { get { return Get("EditUser"); } }
        internal static Icon NewGroup { get { return Get("NewGroup"); } }
        internal static Icon DuplicateGroup { get { return Get("DuplicateGroup"); } }
        internal static Icon EditUserGroup { get { return Get("EditUserGroup"); } }
    }

    /// <summary>The module's own resources (none are read yet).</summary>
    internal static class Resources { }
}
