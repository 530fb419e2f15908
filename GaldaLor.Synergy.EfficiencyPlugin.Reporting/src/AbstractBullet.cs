/*
 * Holds a tree of bullet texts in which depth comes only from nesting, with no level stored on any
 * node. Callers build the tree with Add and then convert it to their own type with one of two
 * methods. MakeConcrete rebuilds the same shape, with the caller linking parent to child.
 * MakeFlatConcrete turns it into one sequence of items, each tagged with its depth.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    /// <summary>
    /// AbstractBullet is an abstract representation of a slide bullet. It represents its
    /// indent level implicity, according to its nesting.
    /// 
    /// Bullets support IEnumerable to enumerate should-be indended subchildren.
    /// 
    /// Abstract bullets are intended to be inflated to an actual class type via the
    /// 'MakeConcrete' methods, which take a constructor for the given type to make one
    /// instance and the indent constructor. Another method, 'MakeFlatConcrete', does the same
    /// but really flattens the thing + automatically supplies the indent constructor.
    /// </summary>
    public class AbstractBullet : IEnumerable<AbstractBullet>
    {
        public AbstractBullet(string text)
        {
            Text = text;
            Bullets = new List<AbstractBullet>();
        }

        public List<AbstractBullet> Bullets { get; private set; }

        public string Text { get; private set; }

        /// <summary>
        /// Returns the added child rather than this, so chained calls go one level deeper:
        /// root.Add("x").Add("y") makes y a child of x.
        /// </summary>
        public AbstractBullet Add(AbstractBullet bullet)
        {
            Bullets.Add(bullet);
            return bullet;
        }

        public AbstractBullet Add(string text)
        {
            return Add(new AbstractBullet(text));
        }

        public IEnumerator<AbstractBullet> GetEnumerator()
        {
            return Bullets.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return Bullets.GetEnumerator();
        }

        /// <summary>
        /// Chooses singular or plural wording by child count; grandchildren are not counted.
        /// </summary>
        public override string ToString()
        {
            if (Bullets.Count > 1)
                return string.Format("AbstractBullet: \"{0}\" ({1} sub-bullets)", Text, Bullets.Count);
            else if (Bullets.Count == 1)
                return string.Format("AbstractBullet: \"{0}\" (1 sub-bullet)", Text);
            else
                return string.Format("AbstractBullet: \"{0}\"", Text);
        }

        /// <summary>
        /// Converts this node with make before any child, then converts each child recursively and
        /// passes the child to addChild with its parent. For "A" with child "B" the calls are
        /// make("A"), make("B"), then addChild(A', B').
        /// </summary>
        public TResult MakeConcrete<TResult>(Func<string, TResult> make, Action<TResult, TResult> addChild)
        {
            var t = make(Text);

            foreach (AbstractBullet b in this)
                addChild(t, b.MakeConcrete(make, addChild));

            return t;
        }

        public IEnumerable<TResult> MakeFlatConcrete<TResult>(Func<string, int, TResult> makeWithLevel)
        {
            return MakeFlatConcreteWithLevel(makeWithLevel, 0);
        }

        /// <summary>
        /// Yields depth-first in pre-order and lazily, so nothing is made until the result is
        /// enumerated. Each nesting adds one to level: A containing B containing C gives (A,0),
        /// (B,1), (C,2).
        /// </summary>
        public IEnumerable<TResult> MakeFlatConcreteWithLevel<TResult>(Func<string, int, TResult> makeWithLevel, int level)
        {
            yield return makeWithLevel(Text, level);

            foreach (var child in Bullets)
                foreach (var item in child.MakeFlatConcreteWithLevel(makeWithLevel, level + 1))
                    yield return item;
        }
    }
}
