using System;

namespace WebControlsEx
{
    public class BackLink : System.Web.UI.WebControls.LinkButton
    {

        public BackLink() 
        {
            this.Text = "Back";
        }


        /// <summary>
        /// The referrer of the page's first request is kept, since a postback's referrer is the page
        /// itself.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            if (!Page.IsPostBack && Page.Request.UrlReferrer != null)
            {
                ViewState["Referrer"] = Page.Request.UrlReferrer.AbsoluteUri;
            }
        }

        /// <summary>
        /// base.OnClick is not called, so Click handlers never run; a missing referrer leaves the
        /// page unchanged.
        /// </summary>
        protected override void OnClick(EventArgs e)
        {

            string referrer = (string)ViewState["Referrer"];
            if (referrer != null)
            {
                Page.Response.Redirect(referrer);
            }
        }
    }
}
