using System;
using System.Windows.Forms;

namespace MimeRia.Infrastructure.Library
{
    /// <summary>
    /// Form of a controller-driven view: when it loads, the controller that its factory makes takes
    /// the form before the form raises Load.
    /// </summary>
    public class ViewWin : Form
    {
        protected virtual ControllerFactory GetControllerFactory()
        {
            return null;
        }

        protected override void OnLoad(EventArgs e)
        {
            ControllerFactory factory = GetControllerFactory();
            if (factory != null)
                factory.CreateController(this);
            base.OnLoad(e);
        }
    }

    /// <summary>
    /// Drives one ViewWin: takes the view and its models, then sets its typed references, the
    /// form's controls, its event sources and its data bindings, in that order.
    /// </summary>
    public abstract class Controller
    {
        protected ViewWin mView;
        protected object[] mModels;

        internal void Attach(ViewWin view, object[] models)
        {
            mView = view;
            mModels = models;
            SetTypedViewReference();
            SetTypedModelReferences();
            SetFormReferences();
            SetViewWithEventsReferences();
            SetViewDataBindings();
        }

        protected abstract void SetTypedViewReference();
        protected abstract void SetTypedModelReferences();
        protected abstract void SetFormReferences();
        protected abstract void SetViewWithEventsReferences();
        protected abstract void SetViewDataBindings();
    }

    /// <summary>
    /// Makes a view's controller and hands it the view and the models; a factory that makes no
    /// controller leaves the view without one.
    /// </summary>
    public abstract class ControllerFactory
    {
        protected abstract Controller GetController();
        protected abstract object[] GetModels();

        public Controller CreateController(ViewWin view)
        {
            Controller controller = GetController();
            if (controller != null)
                controller.Attach(view, GetModels());
            return controller;
        }
    }
}
