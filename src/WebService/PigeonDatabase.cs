/*
 * HTTP client for a remote pigeon store, built like the colour client: each call makes a fresh
 * RestClient with basic auth and three headers, posts or gets under "api/pigeon/", and reads the
 * ReturnModel envelope where there is one. Add is the exception: it sends a multipart form with
 * the pigeon as JSON plus optional photo bytes, and it reads a bare integer from the response
 * body. GetFamily fills the 46-slot PigeonFamilyModel. Every method catches all exceptions, so
 * callers see only null, false or 0, and never an error.
 */
using Core.Entities;
using Core.Models;
using Newtonsoft.Json;
using RestSharp;
using Serialize.Linq.Serializers;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq.Expressions;
using System.Threading.Tasks;

namespace WebService {
    public class PigeonDatabase {
        string Phone;
        string Password;
        string AuthenticationType;
        string AuthenticationCode;
        public PigeonDatabase(string Phone, string Password, string AuthenticationType, string AuthenticationCode) {
            this.Phone = Phone;
            this.Password = Password;
            this.AuthenticationType = AuthenticationType;
            this.AuthenticationCode = AuthenticationCode;
        }
        /// <summary>
        /// Posts with no body. True reflects only a 2xx response, not the envelope's Success flag.
        /// </summary>
        public async Task<bool> Clear() {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest("api/pigeon/clear", Method.POST);
                var result = await client.ExecuteAsync(request);
                return result.IsSuccessful;
            } catch (Exception ex) {
                return false;
            }
        }

        /// <summary>
        /// Null covers an HTTP failure, Success false, and a null Content (whose ToString throws
        /// and is then caught). An empty store comes back as an empty array only if the server
        /// sends [].
        /// </summary>
        public async Task<Pigeon[]> GetList() {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest("api/pigeon/getlist", Method.POST);
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return JsonConvert.DeserializeObject<Pigeon[]>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }

        /// <summary>
        /// Returns the integer from the response body, or 0 on any failure. A server reply of 0
        /// therefore looks the same as a failure.
        /// </summary>
        public async Task<int> Add(Pigeon entity) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                // Blanking PhotoBase64 before serializing keeps any base64 image out of the
                // "pigeon" field. This changes the caller's object too, which keeps the empty
                // string afterwards.
                entity.PhotoBase64 = "";
                var request = new RestRequest("api/pigeon/add", Method.POST);
                // On a POST this becomes a form field. Once a file is added, RestSharp sends the
                // request as multipart/form-data.
                request.AddParameter("pigeon", JsonConvert.SerializeObject(entity));
                // The file is read synchronously. A missing or unreadable path throws, and the
                // catch turns that into a result of 0.
                if (!string.IsNullOrWhiteSpace(entity.UploadPhotoPath)) {
                    var fileBytes = File.ReadAllBytes(entity.UploadPhotoPath);
                    request.AddFileBytes("file", fileBytes, entity.UploadPhotoName, "application/octet-stream");
                }
                // This check is independent of the path check above, so if both are set, the
                // request carries two parts named "file": one from disk under UploadPhotoName, one
                // from memory as "newphoto.jpg".
                if (entity.UploadPhotoBytes != null) {
                    request.AddFileBytes("file", entity.UploadPhotoBytes, "newphoto.jpg", "application/octet-stream");
                }
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    // The body is parsed as a bare JSON number, not an envelope. For example, a
                    // body of 42 returns 42.
                    return JsonConvert.DeserializeObject<int>(result.Content);
                }
                return 0;
            } catch (Exception ex) {
                return 0;
            }
        }

        /// <summary>
        /// Unlike ColorDatabase.Get, every failure here returns null, so null can mean "no match"
        /// or "request failed".
        /// </summary>
        public async Task<Pigeon> Get(Expression<Func<Pigeon, bool>> filter) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var serializer = new ExpressionSerializer(new Serialize.Linq.Serializers.JsonSerializer());
                var request = new RestRequest("api/pigeon/get", Method.POST);
                request.AddParameter("filter", serializer.SerializeText(filter));
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return modelResult.Content == null ? null : JsonConvert.DeserializeObject<Pigeon>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }

        /// <summary>
        /// Null means failure or missing content. An empty list means the call worked and nothing
        /// matched.
        /// </summary>
        public async Task<IEnumerable<Pigeon>> GetListSearch(Expression<Func<Pigeon, bool>> filter = null) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var serializer = new ExpressionSerializer(new Serialize.Linq.Serializers.JsonSerializer());
                var request = new RestRequest("api/pigeon/getlistsearch", Method.POST);
                request.AddParameter("filter", serializer.SerializeText(filter));
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return modelResult.Content == null ? null : JsonConvert.DeserializeObject<List<Pigeon>>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }

        /// <summary>
        /// Sends the full pigeon as the JSON body. The envelope is not read, so only the HTTP
        /// status decides the result.
        /// </summary>
        public async Task<bool> Remove(Pigeon entity) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest("api/pigeon/remove", Method.POST);
                request.AddParameter("application/json", JsonConvert.SerializeObject(entity), ParameterType.RequestBody);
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
        /// Uses a GET with the id in the query string. For example, pigeonId 7 gives
        /// "api/pigeon/GetFamily?pigeonId=7". The family slots are filled by JSON property name, so
        /// slots the server leaves out stay null.
        /// </summary>
        public async Task<Domain.Models.PigeonFamilyModel> GetFamily(int pigeonId) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest("api/pigeon/GetFamily?pigeonId=" + pigeonId.ToString(), Method.GET);
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return modelResult.Content == null ? null : JsonConvert.DeserializeObject<Domain.Models.PigeonFamilyModel>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }


        /// <summary>
        /// The nullable return lets 0 stay a real count, while null signals failure, Success false,
        /// or missing content.
        /// </summary>
        public async Task<int?> Count() {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest("api/pigeon/Count", Method.GET);
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        // The cast to int? gives both branches of the conditional the same type,
                        // so null and a number can both be returned.
                        return modelResult.Content == null ? null : (int?)JsonConvert.DeserializeObject<int>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }
    }
}
