/*
 * Authenticates by delegating to the injected login service. If login does not succeed, the whole
 * process ends with exit code 0, so the application never continues without a logged-in user.
 */
using System;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;

using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.Services;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Module.Services
{
    public class bribeLioAuthenticationService : IAuthenticationService
    {
        private IiLevelLoginService loginService;

        [InjectionConstructor]
        public bribeLioAuthenticationService([ServiceDependency]IiLevelLoginService inLoginService)
        {
            loginService = inLoginService;
        }

        public void Authenticate()
        {
            // Login returns false on cancel, on failure, on a disabled account and on a policy
            // denial, and each of these ends the process here.
            if (!loginService.Login())
            {
                Environment.Exit(0);
            }
        }
    }
}
