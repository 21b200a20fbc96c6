namespace ASP;

using System;
using System.Web;
using System.Web.Configuration;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections;
using System.Collections.Specialized;
using System.Collections.Generic;
using System.Configuration;
/// <summary>
/// ApplicationBrowserCapabilitiesFactory는 다음 클래스에 대한 팩터리를 나타냅니다. 
///웹 브라우저를 식별하는 데 사용
/// </summary>
public class ApplicationBrowserCapabilitiesFactory: global::System.Web.Configuration.BrowserCapabilitiesFactory {
    public override void ConfigureCustomCapabilities(global::System.Collections.Specialized.NameValueCollection headers, global::System.Web.HttpBrowserCapabilities browserCaps) {
    }
    
    protected override void DefaultProcessBrowsers(bool ignoreApplicationBrowsers, global::System.Collections.Specialized.NameValueCollection headers, global::System.Web.HttpBrowserCapabilities browserCaps) {
        this.DefaultrefbrowseridAProcess(headers, browserCaps);
    }
    
    private bool DefaultrefbrowseridAProcess(global::System.Collections.Specialized.NameValueCollection headers, global::System.Web.HttpBrowserCapabilities browserCaps) {
        global::System.Collections.IDictionary htmlCaps = browserCaps.Capabilities;
        browserCaps.Adapters["System.Web.UI.Page, System.Web, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"] = "torravan.PageStateAdapter";
        return true;
    }
    
    protected override void PopulateMatchedHeaders(global::System.Collections.IDictionary dictionary) {
        base.PopulateMatchedHeaders(dictionary);
    }
}
