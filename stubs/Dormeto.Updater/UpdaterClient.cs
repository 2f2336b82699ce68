// Stand-in for Dormeto.Updater, the client of the maker's update server. It asks the base URL
// it is given for <base>/<product>/<version>/manifest.json (JSON: version,
// requiresSetupReinstall, setupUrl, files [{path, size}]) and downloads the listed files from
// the same folder. No update server runs here: the program's setting points the URL at this
// machine, nothing answers, and the check ends without an update.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Http;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Json;
using System.Threading;
using System.Threading.Tasks;

namespace Dormeto.Updater
{
    [DataContract]
    public class UpdateManifest
    {
        [DataMember(Name = "version")] public string Version { get; set; }
        [DataMember(Name = "requiresSetupReinstall")] public bool RequiresSetupReinstall { get; set; }
        [DataMember(Name = "setupUrl")] public string SetupUrl { get; set; }
        [DataMember(Name = "files")] public List<ManifestFile> Files { get; set; } = new List<ManifestFile>();
    }

    [DataContract]
    public class ManifestFile
    {
        [DataMember(Name = "path")] public string Path { get; set; }
        [DataMember(Name = "size")] public long Size { get; set; }
    }

    public class DownloadProgress
    {
        public long BytesTotal { get; set; }
        public long BytesDone { get; set; }
        public int FilesDone { get; set; }
        public int FilesTotal { get; set; }
        public string CurrentFile { get; set; }
    }

    public class UpdaterClient
    {
        private readonly HttpClient _http;
        private readonly string _baseUrl;
        private readonly string _product;

        public UpdaterClient(HttpClient http, string baseUrl, string product)
        {
            _http = http;
            _baseUrl = baseUrl.TrimEnd('/');
            _product = product;
        }

        private string FolderUrl(string version) =>
            _baseUrl + "/" + Uri.EscapeDataString(_product) + "/" + Uri.EscapeDataString(version) + "/";

        // Throws HttpRequestException when the server does not answer or has no manifest for
        // the version.
        public async Task<UpdateManifest> FetchManifestAsync(string version, CancellationToken ct)
        {
            using (var response = await _http.GetAsync(FolderUrl(version) + "manifest.json", ct).ConfigureAwait(false))
            {
                response.EnsureSuccessStatusCode();
                var stream = await response.Content.ReadAsStreamAsync().ConfigureAwait(false);
                var manifest = (UpdateManifest)new DataContractJsonSerializer(typeof(UpdateManifest)).ReadObject(stream);
                if (string.IsNullOrEmpty(manifest.Version)) manifest.Version = version;
                if (manifest.Files == null) manifest.Files = new List<ManifestFile>();
                return manifest;
            }
        }

        public async Task DownloadStagingAsync(UpdateManifest manifest, string stagingDir, IProgress<DownloadProgress> progress, CancellationToken ct)
        {
            var state = new DownloadProgress { FilesTotal = manifest.Files.Count };
            foreach (var f in manifest.Files) state.BytesTotal += f.Size;
            Directory.CreateDirectory(stagingDir);
            var buffer = new byte[81920];
            foreach (var file in manifest.Files)
            {
                state.CurrentFile = file.Path;
                progress?.Report(Copy(state));
                string target = Path.Combine(stagingDir, file.Path.Replace('/', Path.DirectorySeparatorChar));
                Directory.CreateDirectory(Path.GetDirectoryName(target));
                string url = FolderUrl(manifest.Version) + string.Join("/", Array.ConvertAll(file.Path.Split('/'), Uri.EscapeDataString));
                using (var response = await _http.GetAsync(url, HttpCompletionOption.ResponseHeadersRead, ct).ConfigureAwait(false))
                {
                    response.EnsureSuccessStatusCode();
                    using (var input = await response.Content.ReadAsStreamAsync().ConfigureAwait(false))
                    using (var output = File.Create(target))
                    {
                        int n;
                        while ((n = await input.ReadAsync(buffer, 0, buffer.Length, ct).ConfigureAwait(false)) > 0)
                        {
                            await output.WriteAsync(buffer, 0, n, ct).ConfigureAwait(false);
                            state.BytesDone += n;
                            progress?.Report(Copy(state));
                        }
                    }
                }
                state.FilesDone++;
            }
            progress?.Report(Copy(state));
        }

        // Progress<T> hands reports on later, so each report gets its own copy.
        private static DownloadProgress Copy(DownloadProgress p) => new DownloadProgress
        {
            BytesTotal = p.BytesTotal, BytesDone = p.BytesDone, FilesDone = p.FilesDone, FilesTotal = p.FilesTotal, CurrentFile = p.CurrentFile
        };
    }

    public static class Swapper
    {
        // The update swap leaves the old installation beside the new one, in folders named
        // "<install folder>.bak..."; these are removed.
        public static void CleanupBackups(string installDir)
        {
            string dir = installDir.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar);
            string parent = Path.GetDirectoryName(dir);
            if (string.IsNullOrEmpty(parent) || !Directory.Exists(parent)) return;
            foreach (string backup in Directory.GetDirectories(parent, Path.GetFileName(dir) + ".bak*"))
                Directory.Delete(backup, true);
        }
    }

    public static class UpdaterStrings
    {
        // No string table for the updater's texts: the English text is shown in every language.
        public static string Tr(string text, string language) => text;
    }
}
