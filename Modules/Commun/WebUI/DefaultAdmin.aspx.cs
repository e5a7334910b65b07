using System;
using System.Configuration;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Threading;
namespace Modules.Commun.WebUI
{
  public partial class Modules_Commun_WebUI_DefaultAdmin : System.Web.UI.Page
  {
    protected AnthemExtensions.ProgressBar ProgressBar1;

    protected void Page_Load(object sender, EventArgs e)
    {
      //Inscription de la page pour les callback
      Anthem.Manager.Register( this ); 

      //Configuration de la barre de progression
      ProgressBar1.BackGroundColor = "yellow";
      // Interval between client callbacks; with the 100 ms server pause below, each step takes
      // roughly 300 ms.
      ProgressBar1.CallBackInterval = 200;
      ProgressBar1.BarWidth = 150;
      // Scales the counter returned by the callback before it is drawn against the bar width.
      ProgressBar1.Multiplier = 3;
    }

    //CALLBACK
    //Cette méthode est créer afin de renvoyé une valeur à la barre de progression, elle sera appellé
    //, lors du CallBack, elle prend en paramètre le compteur passé à la barre de progression.
    [Anthem.Method]
    public int UpdateCounter( int iCounter )
    {
      //Pas spécialement utile mais le scroll est tellement rapide que je trouve utile de la mettre
      //pour le mettre en pause et ainsi pouvoir voir le scroll
      Thread.Sleep( 100 );
      // Returns the counter advanced by exactly one, so the bar moves one step per callback
      // whatever value the client sends.
      iCounter++;
      return iCounter;
    }
  }
}
