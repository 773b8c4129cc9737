/*
 * HTTP client for remote user records, using the same per-call RestClient, basic auth and three
 * headers as the pigeon client. Add sends the user as a form field plus optional photo file parts,
 * and returns only whether the HTTP call succeeded. Get sends no filter or body, so the user it
 * returns depends only on the credentials and headers sent. Both methods catch all exceptions and
 * return false or null instead.
 */
using Core.Entities;
using Core.Models;
using Newtonsoft.Json;
using RestSharp;
using Serialize.Linq.Serializers;
using System;
using System.IO;
using System.Linq.Expressions;
using System.Threading.Tasks;

namespace WebService {
    public class UserDatabase {
        string Phone;
        string Password;
        string AuthenticationType;
        string AuthenticationCode;
        public UserDatabase(string Phone, string Password, string AuthenticationType, string AuthenticationCode) {
            this.Phone = Phone;
            this.Password = Password;
            this.AuthenticationType = AuthenticationType;
            this.AuthenticationCode = AuthenticationCode;
        }
        /// <summary>
        /// Builds the same multipart shape as PigeonDatabase.Add, under the field name "User". A
        /// bad photo path throws on the synchronous read and yields false. If both a path and bytes
        /// are set, two "file" parts are sent.
        /// </summary>
        public async Task<bool> Add(User entity) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                // Clearing PhotoBase64 keeps the image out of the JSON field, and it also leaves
                // the caller's entity with an empty string.
                entity.PhotoBase64 = "";
                var request = new RestRequest("api/User/add", Method.POST);
                request.AddParameter("User", JsonConvert.SerializeObject(entity));
                if (!string.IsNullOrWhiteSpace(entity.UploadPhotoPath)) {
                    var fileBytes = File.ReadAllBytes(entity.UploadPhotoPath);
                    request.AddFileBytes("file", fileBytes, entity.UploadPhotoName, "application/octet-stream");
                }
                if (entity.UploadPhotoBytes != null) {
                    request.AddFileBytes("file", entity.UploadPhotoBytes, "newphoto.jpg", "application/octet-stream");
                }
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    return true;
                }
                return false;
            } catch (Exception ex) {
                return false;
            }
        }
        /// <summary>
        /// Posts with no parameters. Null means an HTTP failure, Success false, null Content, or an
        /// exception, and these cases cannot be told apart.
        /// </summary>
        public async Task<User> Get() {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest("api/User/get", Method.POST);
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return modelResult.Content == null ? null : JsonConvert.DeserializeObject<User>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }
    }
}
