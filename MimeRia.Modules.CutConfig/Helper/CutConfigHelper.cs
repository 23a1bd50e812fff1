/*
 * Copies values between a form's controls and the configuration service by reflection. Each field
 * of the form that carries a ConfigKeyAttribute names a config key. LoadConfigValues reads the
 * property named by propertyName from that key's CutConfigValue and pushes it into the control,
 * and LoadConfigValuesToObject writes control values back into that same property. Both use the
 * static service set by IntializeCutConfigHelper, so it must be called first, and every form
 * shares that one service. The control's type decides which of its properties is used.
 */
using System;
using System.Reflection;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using System.Windows.Forms;
using MimeRia.Modules.CutConfig.Interface;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.CutConfig.Helper
{
    public class CutConfigHelper
    {
        /// <summary>
        /// Static and shared by all callers; stays null until IntializeCutConfigHelper runs.
        /// </summary>
        private static RenvoRaConfigService configService;
        #region LOAD & SAVE CONFIG KEYS
        /// <summary>
        /// Loads key values from xml file to respective controls
        /// </summary>
        /// <param name="form"></param>
        public static void LoadConfigValues(Control form,string propertyName)
        {
            // Scans instance fields of the form's runtime type, public and non-public, so only
            // controls held in fields can be bound.
            FieldInfo[] fieldInfos = form.GetType().GetFields((BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.GetField));

            foreach (FieldInfo fieldInfo in fieldInfos)
            {

                ConfigKeyAttribute keyAttribute = (ConfigKeyAttribute)MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetAttribute(fieldInfo, typeof(ConfigKeyAttribute));
                if (keyAttribute != null)
                {
                    // A field holding null matches none of the type checks below and is skipped.
                    Control control = (Control)fieldInfo.GetValue(form);
                    configService.GetConfigValue(keyAttribute.Key);

                    // To set a value to editors using defaut val from filed when empty
                    if (control is UltraTextEditor)
                    {
                        CutConfigValue configValue = configService.GetConfigValue(keyAttribute.Key);
                        // A blank NewDefaultValue clears the editor first, so the text from a
                        // previous load doesn't stay when the stored property is empty.
                        if (configValue != null && string.IsNullOrEmpty(configValue.NewDefaultValue.Trim()))
                        {
                            bribeLioReflectionHelper.SetPropertyValue(control, "Text", string.Empty);
                        }
                        // In this and each branch below, an empty stored value leaves the control
                        // as it was.
                        if (!string.IsNullOrEmpty(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString()))
                        {
                            UltraTextEditor uTextEditor = control as UltraTextEditor;

                            // When the editor has right-side buttons, the first one's hosted
                            // control gets PopulateListView with the stored value, by reflection,
                            // before Text is set.
                            if (uTextEditor.ButtonsRight.Count > 0)
                            {
                                Control dropDown = (uTextEditor.ButtonsRight[0] as DropDownEditorButton).Control;
                                bribeLioReflectionHelper.InvokeMethod(dropDown, "PopulateListView", new object[] { bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString() });
                            }
                            bribeLioReflectionHelper.SetPropertyValue(control, "Text", bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName));
                        }
                    }
                    else if (control is UltraNumericEditor)
                    {
                        if (!string.IsNullOrEmpty(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString()))
                        {
                            bribeLioReflectionHelper.SetPropertyValue(control, "Value", bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName));
                        }
                    }
                    else if (control is UltraComboEditor)
                    {
                        if (!string.IsNullOrEmpty(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString()))
                        {
                            // GetSelectedIndex turns the stored data value into an item index, or
                            // -1 when no item carries it.
                            bribeLioReflectionHelper.SetPropertyValue(control, "SelectedIndex", GetSelectedIndex(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString(), ((UltraComboEditor)control)));
                        }
                    }
                    else if (control is UltraCheckEditor)
                    {
                        if (!string.IsNullOrEmpty(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString()))
                        {
                            // Convert.ToBoolean accepts "True" or "False" in any case and throws
                            // FormatException on other text.
                            bribeLioReflectionHelper.SetPropertyValue(control, "CheckedValue", Convert.ToBoolean(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName)));
                        }
                    }
                    else if (control is TrackBar)
                    {
                        if (!string.IsNullOrEmpty(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName).ToString()))
                        {
                            // Convert.ToInt32 throws on non-numeric text, and TrackBar.Value
                            // throws when the number lies outside Minimum..Maximum.
                            bribeLioReflectionHelper.SetPropertyValue(control, "Value", Convert.ToInt32(bribeLioReflectionHelper.GetPropertyValue(configService.GetConfigValue(keyAttribute.Key), propertyName)));
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Loads key values from UI controls to xml file
        /// </summary>
        /// <param name="form"></param>
        public static void LoadConfigValuesToObject(Control form,string propertyName)
        {
            // Uses the same field scan as LoadConfigValues, so both directions bind the same
            // controls.
            FieldInfo[] fieldInfos = form.GetType().GetFields((BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.GetField));

            foreach (FieldInfo fieldInfo in fieldInfos)
            {
                ConfigKeyAttribute keyAttribute = (ConfigKeyAttribute)MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetAttribute(fieldInfo, typeof(ConfigKeyAttribute));
                if (keyAttribute != null)
                {
                    Control control = (Control)fieldInfo.GetValue(form);                    

                    object valueStr = null;                   
                    if (control is UltraComboEditor)
                    {
                        // Combos store the selected item's DataValue, not its display text.
                        valueStr = GetSelectedText(control as UltraComboEditor);
                    }
                    else if (control is UltraTextEditor)
                    {
                        // A non-null Tag on a text editor takes precedence over the editor's own
                        // value property.
                        if (bribeLioReflectionHelper.GetPropertyValue(control, "Tag") != null)
                        {
                            valueStr = bribeLioReflectionHelper.GetPropertyValue(control, "Tag").ToString();                            
                        }
                        else
                        {
                            valueStr = bribeLioReflectionHelper.GetPropertyValue(control, MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetPropertyName(control)).ToString();
                        }                       
                    }
                    else
                    {
                        // Other controls use the property that GetPropertyName picks for them.
                        valueStr = bribeLioReflectionHelper.GetPropertyValue(control, MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetPropertyName(control)).ToString();
                    }

                    // Empty results are not written, so a combo with nothing selected, which
                    // yields string.Empty, leaves the stored value as it was.
                    if (valueStr != null && (!string.IsNullOrEmpty(valueStr.ToString())))
                    {
                        CutConfigValue configVal = configService.GetConfigValue(keyAttribute.Key);
                        // The value is written into the property named propertyName of the key's
                        // CutConfigValue.
                        bribeLioReflectionHelper.SetPropertyValue(configVal, propertyName, valueStr);
                    }
                }
            }
        }
        #endregion

        /// <summary>
        /// Sets the static service that both load methods use, so it must run before either of
        /// them.
        /// </summary>
        public static void IntializeCutConfigHelper(RenvoRaConfigService cnfService)
        {
            configService = cnfService;
        }

        /// <summary>
        /// Find and return the selected index for key
        /// </summary>
        /// <param name="key"></param>
        /// <param name="cbEditor"></param>
        /// <returns></returns>
        private static int GetSelectedIndex(string key, UltraComboEditor cbEditor)
        {
            // The match compares DataValue text; with items "1" and "2" shown as Low and High, key
            // "2" resolves through the display text High to that item's index.
            foreach (ValueListItem objItem in cbEditor.Items)
            {
                if (objItem.DataValue.ToString() == key)
                {
                    return cbEditor.FindString(objItem.DisplayText);
                }
            }
            return -1;
        }

        /// <summary>
        /// Get selected text for key
        /// </summary>
        /// <param name="cbEditor"></param>
        /// <returns></returns>
        private static string GetSelectedText(UltraComboEditor cbEditor)
        {
            // Returns the DataValue as text, or an empty string when nothing is selected.
            if (cbEditor.SelectedItem != null)
                return cbEditor.SelectedItem.DataValue.ToString();
            else
                return string.Empty;
        }

    }
}
