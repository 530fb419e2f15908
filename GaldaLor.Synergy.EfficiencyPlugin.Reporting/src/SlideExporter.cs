/*
 * Loads the template once, applies a private copy of the given substitutions, and writes the
 * result as PowerPoint or PDF. The Presentation property builds on first access and caches the
 * result. Substitution changes made after that first access never reach the output. Subclasses
 * override BuildPresentation to do more work after substitution.
 */
using System;
using System.IO;
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public class SlideExporter
    {
        private Presentation presentation;

        public SlideExporter(string templateFileName, SlideSubstitutions substitutions)
        {
            this.TemplateFileName = templateFileName;
            // Copies the map, so later edits to the caller's object have no effect; a null
            // argument means no substitutions.
            this.Substitutions = new SlideSubstitutions(substitutions ?? new SlideSubstitutions());
        }

        public SlideSubstitutions Substitutions { get; private set; }
        public string TemplateFileName { get; private set; }

        public Presentation Presentation
        {
            get
            {
                if (null == presentation)
                    presentation = BuildPresentation();

                return presentation;
            }
        }

        public virtual Presentation BuildPresentation()
        {
            return LoadTemplateAndSubstituteVariables();
        }

        public virtual Presentation LoadTemplateAndSubstituteVariables()
        {
            return new Presentation(GetFullTemplatePath()).SubstituteVariables(this.Substitutions);
        }

        /// <summary>
        /// Resolves a fixed file name in a DocumentTemplates folder beside the loaded assembly. The
        /// code base is parsed as a URI so that LocalPath yields a file-system path.
        /// </summary>
        public string GetFullTemplatePath()
        {
            const string templateFilename = "StorEffTemplate.ppt";

            var codebase = new Uri(this.GetType().Assembly.EscapedCodeBase);
            var folder = Path.GetDirectoryName(codebase.LocalPath);
            var templatesFolder = Path.Combine(folder, "DocumentTemplates");
            var templatePath = Path.Combine(templatesFolder, templateFilename);

            return templatePath;
        }

        /// <summary>
        /// Both exports use the same cached presentation, so calling both writes the same content.
        /// </summary>
        public void ExportToPowerPoint(string destPath)
        {
            this.Presentation.Write(destPath);
        }

        public void ExportToPDF(string destPath)
        {
            this.Presentation.SaveToPdf(destPath);
        }
    }
}
