namespace MimeRia.Modules.Users
{
    /// <summary>The user manager dialog, as its presenter sees it.</summary>
    public interface IUserManager { }

    /// <summary>The user properties dialog, as its presenter sees it.</summary>
    public interface IUserProperties { }

    /// <summary>The group properties dialog, as its presenter sees it.</summary>
    public interface IGroupProperties { }
}
