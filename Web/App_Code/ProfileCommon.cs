// The site's profile class lives in bin/CallCenter.dll; Mono looks it up as "ProfileCommon, <App_Code assembly>".
[assembly: System.Runtime.CompilerServices.TypeForwardedTo(typeof(ProfileCommon))]
