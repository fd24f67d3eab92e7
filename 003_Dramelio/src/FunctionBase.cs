/*
 * Gives derived business objects three progress events (start with a maximum and caption, step
 * with a current value and caption, end) that subclasses fire through the Raise methods.
 */
using System;
using System.Windows;
using System.Windows.Forms;

namespace Dramelio
{
    [Serializable()]
    public abstract class FunctionBase : TORVARABase, Dramelio.Interfaces.IBusinessObject, Dramelio.Data.Tools.IDbChanges, Dramelio.Data.Tools.IGaBase
    {
        /// <summary>
        /// No progress value is stored here, so subscribers must keep any count or maximum
        /// themselves.
        /// </summary>
        public event StartOperationEventHandler StartOperation;
        public event StepOperationEventHandler StepOperation;
        public event EndOperationEventHandler EndOperation;

        public delegate void StartOperationEventHandler(int MaxValue, string Caption);
        public delegate void StepOperationEventHandler(int CurrentValue, string Caption);
        public delegate void EndOperationEventHandler();

        protected internal void RaiseStepOperation(int CurrentValue, string Caption)
        {
            // Skips the call when nothing is subscribed, since invoking a null delegate would
            // throw.
            if (StepOperation != null)
                StepOperation(CurrentValue, Caption);
        }

        protected internal void RaiseEndOperation()
        {
            if (EndOperation != null)
                EndOperation();
        }

        protected internal void RaiseStartOperation(int MaxValue, string Caption)
        {
            if (StartOperation != null)
                StartOperation(MaxValue, Caption);
        }
    }
}
