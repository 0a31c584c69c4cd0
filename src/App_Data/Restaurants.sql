-- The site's database: the tables and views that the pages name. The start script makes
-- Restaurants.sqlite from this file when it is missing.
PRAGMA journal_mode=WAL;

CREATE TABLE Profile (ID INTEGER PRIMARY KEY AUTOINCREMENT, UserName TEXT, FirstName TEXT, LastName TEXT, Details TEXT, Picture TEXT,
    MyFavouriteRestaurant TEXT, Hometown TEXT, MyFavouriteShop TEXT, GlutenfreeSince TEXT);

CREATE TABLE Tags (ID INTEGER PRIMARY KEY AUTOINCREMENT, Tag TEXT);
CREATE TABLE TagsRecipes (ID INTEGER PRIMARY KEY AUTOINCREMENT, Tag TEXT);

CREATE TABLE Restaurants (ID INTEGER PRIMARY KEY AUTOINCREMENT, RestaurantName TEXT, PostCode TEXT, Description TEXT, Photo TEXT, Menu TEXT,
    Rating INTEGER, LastReviewDate TEXT, PriceBracket TEXT, URL TEXT, UserName TEXT);
CREATE TABLE RestaurantRating (ID INTEGER PRIMARY KEY AUTOINCREMENT, Restaurant_fkID INTEGER, Username TEXT);
CREATE TABLE RestaurantComments (ID INTEGER PRIMARY KEY AUTOINCREMENT, Comment_title TEXT, Comment TEXT, [Gluten-free_rating] INTEGER,
    Food_quality INTEGER, Price TEXT, Overall_rating INTEGER, Photo TEXT, Menu TEXT, Restaurant_fkID INTEGER, UserName TEXT);
CREATE TABLE RestaurantsViewed (ID INTEGER PRIMARY KEY AUTOINCREMENT, Viewer TEXT, Restaurant_fkID INTEGER);
CREATE TABLE RestaurantTagJunction (ID INTEGER PRIMARY KEY AUTOINCREMENT, Restaurant_fkID INTEGER, Tag_fkID INTEGER);
CREATE VIEW RestaurantTagView AS SELECT Restaurants.*, Tags.Tag FROM Restaurants
    JOIN RestaurantTagJunction ON RestaurantTagJunction.Restaurant_fkID = Restaurants.ID JOIN Tags ON Tags.ID = RestaurantTagJunction.Tag_fkID;

CREATE TABLE Shops (ID INTEGER PRIMARY KEY AUTOINCREMENT, ShopName TEXT, PostCode TEXT, Description TEXT, Photo TEXT, Rating INTEGER,
    LastReviewDate TEXT, URL TEXT, UserName TEXT);
CREATE TABLE ShopComments (ID INTEGER PRIMARY KEY AUTOINCREMENT, UserName TEXT, Comment_title TEXT, Comment TEXT, Glutenfree_rating INTEGER,
    Photo TEXT, Price INTEGER, Availability INTEGER, Range INTEGER, Shop_fkID INTEGER);
CREATE VIEW ShopCommentsView AS SELECT * FROM ShopComments;
CREATE TABLE ShopsViewed (ID INTEGER PRIMARY KEY AUTOINCREMENT, Viewer TEXT, Shop_fkID INTEGER);
CREATE TABLE ShopTagJunction (ID INTEGER PRIMARY KEY AUTOINCREMENT, Shop_fkID INTEGER, Tag_fkID INTEGER);
CREATE VIEW ShopTagView AS SELECT Shops.*, Tags.Tag FROM Shops
    JOIN ShopTagJunction ON ShopTagJunction.Shop_fkID = Shops.ID JOIN Tags ON Tags.ID = ShopTagJunction.Tag_fkID;

CREATE TABLE Recipes (ID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, FullRecipe TEXT, Photo TEXT, UserName TEXT);
CREATE TABLE RecipeComments (ID INTEGER PRIMARY KEY AUTOINCREMENT, UserName TEXT, Comment_title TEXT, Comment TEXT, Rating INTEGER, Recipe_fkID INTEGER);
CREATE VIEW RecipeCommentsView AS SELECT * FROM RecipeComments;
CREATE TABLE RecipesViewed (ID INTEGER PRIMARY KEY AUTOINCREMENT, Viewer TEXT, Recipe_fkID INTEGER);
CREATE TABLE RecipeTagJunction (ID INTEGER PRIMARY KEY AUTOINCREMENT, Recipe_fkID INTEGER, Tag_fkID INTEGER);
CREATE VIEW RecipeTagView AS SELECT Recipes.*, TagsRecipes.Tag FROM Recipes
    JOIN RecipeTagJunction ON RecipeTagJunction.Recipe_fkID = Recipes.ID JOIN TagsRecipes ON TagsRecipes.ID = RecipeTagJunction.Tag_fkID;

CREATE TABLE Forum (ID INTEGER PRIMARY KEY AUTOINCREMENT, Discussion_title TEXT, Comment TEXT, UserName TEXT);
CREATE VIEW ForumView AS SELECT * FROM Forum;
