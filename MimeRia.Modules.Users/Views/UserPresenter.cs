/*
 * Presenter bound to FrmUserManager that adds nothing to its inherited base.
 */
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Users.Views
{
    public class UserPresenter : bribeLioPresenterBase<FrmUserManager>
    {
    }
}
