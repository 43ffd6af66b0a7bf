/*
 * Gives the Blazor web view its static content: files embedded in the assembly that holds
 * ChatUIWrapper, under that type's namespace, plus any files in a wwwroot folder below the content
 * root.
 */
using System.IO;
using System.Windows.Forms;
using DevExpress.AIIntegration.Blazor.Chat.WebView;
using Microsoft.AspNetCore.Components.WebView.WindowsForms;
using Microsoft.Extensions.FileProviders;

namespace DevExpress.AIIntegration.WinForms.Chat {
    class ChatBlazorWebView : BlazorWebView {
        public override IFileProvider CreateFileProvider(string contentRootDir) {
            var sharedProvider = new EmbeddedFileProvider(typeof(ChatUIWrapper).Assembly, typeof(ChatUIWrapper).Namespace);
            var wwwrootPath = Path.Combine(contentRootDir, "wwwroot");
            // CompositeFileProvider asks its providers in order, so an embedded file wins over a
            // same-named file in wwwroot.
            if (Directory.Exists(wwwrootPath))
                return new CompositeFileProvider(sharedProvider, new PhysicalFileProvider(wwwrootPath));
            return sharedProvider;
        }
    }
}
