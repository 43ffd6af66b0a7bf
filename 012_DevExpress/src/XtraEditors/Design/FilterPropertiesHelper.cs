/*
 * Builds a new property descriptor collection that keeps the input order but drops every
 * descriptor whose Name equals one of the given names. The two chart range type converters use it
 * to hide their manual properties when Auto is set.
 */
namespace DevExpress.XtraEditors.Design;

using System.Collections.Generic;
using System.Linq;
using System.ComponentModel;

public static class FilterPropertiesHelper {
    public static PropertyDescriptorCollection FilterProperties(PropertyDescriptorCollection properties, string[] filterPropertiesNames) {
        var descriptors = new List<PropertyDescriptor>();
        foreach(PropertyDescriptor descriptor in properties) {
            bool flag = false;
            foreach(string name in filterPropertiesNames) {
                // This is a case-sensitive ordinal match. Names absent from the collection are
                // ignored, and an empty name list yields a copy of every descriptor.
                if(name == descriptor.Name) {
                    flag = true;
                    break;
                }
            }
            if(!flag)
                descriptors.Add(descriptor);
        }
        return new PropertyDescriptorCollection(descriptors.ToArray());
    }
}
