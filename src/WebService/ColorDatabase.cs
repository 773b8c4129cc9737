/*
 * HTTP client for a remote colour store. Each method builds a new RestClient against
 * Core.Constants.ApiEndpoint, using basic auth from the phone and password plus three extra
 * headers, and sends a request to an action path under the middleware prefix. Read methods unwrap
 * a Core.Models.ReturnModel envelope (Success plus Content) and deserialize its Content, while
 * write methods report only HTTP success. The only instance state is the credentials set in the
 * constructor and the prefix, so calls can come in any order. Failures become false or null,
 * except in Get, which throws InvalidOperationException instead.
 */
using Core.Entities;
using Newtonsoft.Json;
using RestSharp;
using Serialize.Linq.Serializers;
using System;
using System.Collections.Generic;
using System.Linq.Expressions;
using System.Threading.Tasks;

namespace WebService {
    public class ColorDatabase {
        string Phone;
        string Password;
        string AuthenticationType;
        string AuthenticationCode;
        /// <summary>
        /// Prefix joined to each action name. For example, "api/color/" + "getlist" gives
        /// "api/color/getlist", which RestSharp resolves against the endpoint.
        /// </summary>
        string middleware = "api/color/";

        /// <summary>
        /// The values are stored as given, with no checks. A bad or null credential only shows up
        /// when a request is sent, as a failed call.
        /// </summary>
        public ColorDatabase(string Phone, string Password, string AuthenticationType, string AuthenticationCode) {
            this.Phone = Phone;
            this.Password = Password;
            this.AuthenticationType = AuthenticationType;
            this.AuthenticationCode = AuthenticationCode;
        }

        /// <summary>
        /// Sends a POST with no body. It returns true when RestSharp reports success (a completed
        /// response with a 2xx status). The response body is never read, so a server envelope with
        /// Success false still yields true.
        /// </summary>
        public async Task<bool> Clear() {
            try {
                // Because a fresh client is built for every call, the default headers are added
                // once to this client and do not pile up across calls.
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest(middleware + "clear", Method.POST);
                var result = await client.ExecuteAsync(request);
                return result.IsSuccessful;
            } catch (Exception ex) {
                return false;
            }
        }

        /// <summary>
        /// Returns null in three cases: a non-2xx response, an envelope with Success false, or any
        /// exception. If Content is null, ToString throws, and the catch turns that into null too.
        /// A null result therefore never means an empty store.
        /// </summary>
        public async Task<Color[]> GetList() {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest(middleware + "getlist", Method.POST);
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        // Content holds a parsed JSON token. ToString writes it back to JSON text
                        // so that it can be read again as Color[].
                        return JsonConvert.DeserializeObject<Color[]>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }

        public async Task<bool> Add(Color entity) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest(middleware + "add", Method.POST);
                // Naming the parameter "application/json" with ParameterType.RequestBody sends the
                // serialized colour as the raw JSON body, with that content type.
                request.AddParameter("application/json", JsonConvert.SerializeObject(entity), ParameterType.RequestBody);
                var result = await client.ExecuteAsync(request);
                return result.IsSuccessful;
            } catch (Exception ex) {
                return false;
            }
        }

        /// <summary>
        /// Sends the names as a JSON array body: for example, {"red","blue"} becomes
        /// ["red","blue"]. This client does not decide which names count as new. It only returns
        /// whether the HTTP call succeeded.
        /// </summary>
        public async Task<bool> AddIfAnyNew(string[] Colors) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest(middleware + "AddIfAnyNew", Method.POST);
                request.AddParameter("application/json", JsonConvert.SerializeObject(Colors), ParameterType.RequestBody);
                var result = await client.ExecuteAsync(request);
                return result.IsSuccessful;
            } catch (Exception ex) {
                return false;
            }
        }
        /// <summary>
        /// Serialize.Linq turns the lambda into JSON text, which is sent as the form field "filter"
        /// so the predicate can be rebuilt on the far side. A null result means the envelope said
        /// Success false or held no content.
        /// </summary>
        public async Task<Color> Get(Expression<Func<Color, bool>> filter) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var serializer = new ExpressionSerializer(new Serialize.Linq.Serializers.JsonSerializer());
                var request = new RestRequest(middleware + "get", Method.POST);
                request.AddParameter("filter", serializer.SerializeText(filter));
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return modelResult.Content == null ? null : JsonConvert.DeserializeObject<Color>(modelResult.Content.ToString());
                    }
                    return null;
                }
                // A failed request is no "not found": it is thrown, not returned as null.
                throw new InvalidOperationException("Colour lookup failed: " + (result.ErrorMessage ?? result.StatusDescription), result.ErrorException);
            } catch (Exception ex) when (!(ex is InvalidOperationException)) {
                throw new InvalidOperationException("Colour lookup failed: " + ex.Message, ex);
            }
        }

        /// <summary>
        /// This method sends the same serialized "filter" field as Get but to getlistsearch, and it
        /// swallows all errors. A null result covers both failure and missing content. A match on
        /// nothing comes back as an empty list when the server sends [].
        /// </summary>
        public async Task<IEnumerable<Color>> GetListSearch(Expression<Func<Color, bool>> filter = null) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var serializer = new ExpressionSerializer(new Serialize.Linq.Serializers.JsonSerializer());
                var request = new RestRequest(middleware + "getlistsearch", Method.POST);
                request.AddParameter("filter", serializer.SerializeText(filter));
                var result = await client.ExecuteAsync(request);
                if (result.IsSuccessful) {
                    var modelResult = JsonConvert.DeserializeObject<Core.Models.ReturnModel>(result.Content);
                    if (modelResult.Success) {
                        return modelResult.Content == null ? null : JsonConvert.DeserializeObject<List<Color>>(modelResult.Content.ToString());
                    }
                }
                return null;
            } catch (Exception ex) {
                return null;
            }
        }
        /// <summary>
        /// The whole entity travels as the JSON body. True means only that the HTTP call succeeded.
        /// </summary>
        public async Task<bool> Remove(Color entity) {
            try {
                var client = new RestClient(Core.Constants.ApiEndpoint) { Authenticator = new RestSharp.Authenticators.HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Core.Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                var request = new RestRequest(middleware + "remove", Method.POST);
                request.AddParameter("application/json", JsonConvert.SerializeObject(entity), ParameterType.RequestBody);
                var result = await client.ExecuteAsync(request);
                return result.IsSuccessful;
            } catch (Exception ex) {
                return false;
            }
        }
    }
}
