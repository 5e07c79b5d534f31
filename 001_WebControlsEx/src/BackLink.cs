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
        /// base.OnClick is not called, so Click handlers never run; a missing referrer leaves the
        /// page unchanged.
        /// </summary>
        protected override void OnClick(EventArgs e)
        {

            System.Uri uri = Page.Request.UrlReferrer;
            if (uri != null)
            {
                Page.Response.Redirect(uri.AbsoluteUri);
            }
        }
    }
}
