/*
 * Presenter for the project detail grid view that adds only a public close method; view readiness
 * is left entirely to the base class.
 */
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinTree;



using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.Jobs
{
    public class ProjectDetailGridViewPresenter : MimeRia.Infrastructure.Interface.bribeLioPresenterBase<IProjectDetailGridView>
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }


        /// <summary>
        /// Lets callers close the view through the base presenter's protected CloseView.
        /// </summary>
        public void OnCloseView()
        {
            base.CloseView();
        }
    }
}
