/*
 * Collects the distinct field names bound by elements of all item templates, in the order first
 * met, keeping those that match one of the owner's columns.
 */
using System.Collections.Generic;

namespace DevExpress.XtraEditors.TableLayout;

public class TileTemplateHelper {
    public static List<string> GetUsedColumns(ISupportItemTemplate templatesOwner, bool includeComplex = false) {
        var templateColle = templatesOwner.Templates;
        var cols = templatesOwner.Columns;
        List<string> usedCols = new List<string>();
        for(int i = 0; i < templateColle.Count; i++) {
            ItemTemplateBase template = templateColle[i];
            for(int j = 0; j < template.Elements.Count; j++) {
                TemplatedItemElement element = template.Elements[j];
                string fieldName = element == null ? string.Empty : element.FieldName;
                if(!string.IsNullOrEmpty(fieldName)) {
                    if(!usedCols.Contains(fieldName)) {
                        // A name with no matching column is kept only when includeComplex is set
                        // and the name contains a dot. Null elements and empty names are skipped
                        // before this check.
                        if(cols[fieldName] != null) {
                            usedCols.Add(fieldName);
                        } else {
                            if(includeComplex) {
                                if(fieldName.Contains('.')) {
                                    usedCols.Add(fieldName);
                                }
                            }
                        }
                    }
                }
            }
        }
        return usedCols;
    }
}
