using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace EvleTix.Tests
{
    public class CollapsableGroupTests
    {
        private class Group : CollapsableGroup
        {
            // Presses the mouse on the caption bar as a user does.
            public void PressCaptionBar(int x, int y)
            {
                typeof(Control).GetMethod("OnMouseDown", BindingFlags.Instance | BindingFlags.NonPublic)
                    .Invoke(picCaptionbar, new object[] { new MouseEventArgs(MouseButtons.Left, 1, x, y, 0) });
            }
        }

        [Fact]
        public void PlusMinusBoxCollapsesToCaptionBarAndExpandsBack()
        {
            using (var group = new Group { Size = new Size(200, 120) })
            {
                group.PressCaptionBar(8, 8);
                Assert.True(group.IsCollapsed);
                Assert.Equal(new Size(200, 21), group.Size);

                group.PressCaptionBar(8, 8);
                Assert.False(group.IsCollapsed);
                Assert.Equal(new Size(200, 120), group.Size);
            }
        }

        [Fact]
        public void PressOutsideTheBoxLeavesTheGroupAsItIs()
        {
            using (var group = new Group { Size = new Size(200, 120) })
            {
                group.PressCaptionBar(100, 8);
                Assert.False(group.IsCollapsed);
                Assert.Equal(new Size(200, 120), group.Size);
            }
        }
    }
}
