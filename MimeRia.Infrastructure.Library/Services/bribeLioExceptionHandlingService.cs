using System;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.EnterpriseLibrary.ExceptionHandling;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// A bribeLioException shows its message from the config by id (the exception it wraps is logged);
    /// any other exception goes to the "Default Policy" exception policy (which logs it) and is shown
    /// as an error.
    /// </summary>
    public class bribeLioExceptionHandlingService : IExceptionHandlingService
    {
        private readonly IiLevelMessageBoxService messageBoxService;

        [InjectionConstructor]
        public bribeLioExceptionHandlingService([ServiceDependency] IiLevelMessageBoxService messageBoxService)
        {
            this.messageBoxService = messageBoxService;
        }

        public void HandleException(Exception ex)
        {
            bribeLioException known = ex as bribeLioException;
            if (known != null)
            {
                if (known.InnerException != null)
                    ExceptionPolicy.HandleException(known.InnerException, "Default Policy");
                if (known.Parameter != null)
                    messageBoxService.ShowDialogForMessageId(known.Message, known.Parameter);
                else
                    messageBoxService.ShowDialogForMessageId(known.Message);
                return;
            }
            ExceptionPolicy.HandleException(ex, "Default Policy");
            messageBoxService.ShowDialog(ex.Message, DisplayOption.Error, "Error");
        }
    }
}
