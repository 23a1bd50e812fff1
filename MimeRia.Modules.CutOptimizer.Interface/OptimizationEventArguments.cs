/*
 * Event data that carries a batch and its scenario collection together, both set once through the
 * constructor and then only readable.
 */
using System;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.CutOptimizer.Interface
{
    /// <summary>
    /// An event argument specialized to contain optimization data
    /// </summary>
    public class OptimizationEventArguments : EventArgs
    {
        private Batch batch;
        public Batch Batch { get { return batch; } }

        private ScenarioCollection scenarios;
        public ScenarioCollection Scenarios { get { return scenarios; } }

        /// <summary>
        /// Stores both references as given, with no null check, so either property can return null.
        /// </summary>
        public OptimizationEventArguments(Batch batch, ScenarioCollection scenarios)
        {
            this.batch = batch;
            this.scenarios = scenarios;
        }
    }
}
