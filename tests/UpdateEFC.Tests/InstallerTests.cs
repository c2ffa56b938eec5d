using System.Collections;
using Xunit;

namespace UpdateEFC.Tests
{
    public class InstallerTests
    {
        // Mono's installutil calls Install, then raises AfterInstall itself through OnAfterInstall, then Commit.
        private class InstallUtilHost : UpdateEFC
        {
            public void Run(IDictionary state)
            {
                Install(state);
                OnAfterInstall(state);
                Commit(state);
            }
        }

        [Fact]
        public void AfterInstallRunsToItsEndOnThisOS()
        {
            var installer = new InstallUtilHost();
            bool reachedAfterOwnHandler = false;
            installer.AfterInstall += (s, e) => reachedAfterOwnHandler = true;

            installer.Run(new Hashtable());

            Assert.True(reachedAfterOwnHandler);
        }
    }
}
