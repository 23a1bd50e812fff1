/*
 * Event data carrying one newly created scenario, set only in the constructor.
 */
using System;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.CutOptimizer.Interface
{
    public class ScenarioCreatedEventArgs:EventArgs
    {
        // Private members

        private Scenario newScenario;

        // Constructors

        public ScenarioCreatedEventArgs(Scenario sceanrio)
        {
            // Keeps the reference passed in, with no null check.
            this.newScenario = sceanrio;
        }

        // accessors

        public Scenario NewScenario
        {
            get { return this.newScenario; }
        }
    }
}
