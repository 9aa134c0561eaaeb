-- 04_catalog.sql: the catalog (issue 7): views over the product, price, media, department, freight, review
-- and tag tables read by the product page, reviews/tooltip/payment options, cross-selling, showcases,
-- shelves and search, the tag cloud and the product admin; the procedures nsp_ProdutoAdicionaConsulta,
-- nsp_SelectFormasPagamentoProduto, nsp_GetAlsoPurchasedProducts, nsp_ProdutosVitrineRandom; the
-- composable function GetNewId over RandomView. Storefront views show active products (produtoStatus).
-- Sold out (as Produtos.CheckProductStock): stock managed and stock <= 0 or below produtoEstoqueMinimo.

-- ---- helpers ----

-- A fresh random uuid per row read (SQL Server's NEWID() cannot be called inside a function).
CREATE OR REPLACE VIEW dbo.randomview AS SELECT dbo.newid() AS id;

-- Composable random key: ORDER BY dbo.GetNewId() shuffles rows (one new value per call).
CREATE OR REPLACE FUNCTION dbo.getnewid() RETURNS uuid
    LANGUAGE sql VOLATILE AS $$ SELECT id FROM dbo.randomview $$;

-- The price in force of each product and customer profile: its newest Tb_Produtos_Precos row.
CREATE OR REPLACE VIEW dbo.nsvw_produtosprecovigente AS
SELECT DISTINCT ON (pr.produtoid, pr.clienteperfilid)
       pr.produtoid, pr.clienteperfilid, pr.precosemdesconto, pr.precocomdesconto
FROM dbo.tb_produtos_precos pr
ORDER BY pr.produtoid, pr.clienteperfilid, pr.createdate DESC, pr.precoid DESC;

-- One picture per product for single-picture lists: media type 3 (145 px, default size), else its smallest type.
CREATE OR REPLACE VIEW dbo.nsvw_produtosimagempadrao AS
SELECT DISTINCT ON (m.produtoid)
       m.produtoid, m.mediatypeid, mt.mediatypeurl, m.produtomediafilename
FROM dbo.tb_produtos_media m
JOIN dbo.tb_media_types mt ON mt.mediatypeid = m.mediatypeid
ORDER BY m.produtoid, (m.mediatypeid <> 3), m.mediatypeid, m.produtomediaid;

-- Average customer rating of each product over its published reviews.
CREATE OR REPLACE VIEW dbo.nsvw_produtosratingclientes AS
SELECT c.produtoid, round(avg(c.rating), 4)::numeric(19,4) AS rating
FROM dbo.tb_produtos_comentarios c
WHERE c.published
GROUP BY c.produtoid;

-- Showcase, shelf and tag-search rows: active main products x price profile x picture size, freight offer, rating.
CREATE OR REPLACE VIEW dbo.nsvw_produtoslistagem AS
SELECT p.produtoid, p.produtosku, p.produtonome, p.produtodescricao,
       m.mediatypeid, mt.mediatypeurl, m.produtomediafilename,
       p.produtoindice, p.produtoestoque, p.produtoestoqueminimo, p.produtobuybuttontype,
       p.produtodatacad, p.produtourlseo,
       pr.clienteperfilid, pr.precosemdesconto, pr.precocomdesconto,
       p.produtonewfromdate, p.produtonewtodate,
       f.freteregiaodescricao, f.freteregiaomincompra, f.freteregiaodataini, f.freteregiaodatafim,
       f.freteregiaoicone, f.freteregiaoid,
       p.produtoestoquemanager, p.produtoedicaolimitada, p.produtokeywords, p.regrapagtoid,
       coalesce(rc.rating, 0)::numeric(19,4) AS rating
FROM dbo.tb_produtos p
JOIN dbo.nsvw_produtosprecovigente pr ON pr.produtoid = p.produtoid
JOIN dbo.tb_produtos_media m ON m.produtoid = p.produtoid
JOIN dbo.tb_media_types mt ON mt.mediatypeid = m.mediatypeid
LEFT JOIN dbo.tb_frete_regioes f ON f.freteregiaoid = p.freteregiaoid
LEFT JOIN dbo.nsvw_produtosratingclientes rc ON rc.produtoid = p.produtoid
WHERE p.produtostatus AND p.produtoparentid IS NULL;

-- ---- product page (ProductDetail) ----

-- Product page: an active product, its availability, delivery region, freight offer and deepest active department.
CREATE OR REPLACE VIEW dbo.nsvw_produtosdetalhes AS
SELECT p.produtoid, p.produtoparentid, p.produtosku, p.produtopartnumber, p.produtotipo, p.produtonome,
       p.produtodescricao, p.produtotemplate, p.produtotemplatepicturesize, p.produtotextointerno,
       p.produtopeso, p.produtoaltura, p.produtolargura, p.produtoestoquemanager, p.produtoestoque,
       p.produtoestoqueminimo, p.produtoestoqueexibir, p.produtomaxcompra, p.produtopontostroca,
       p.produtoallowreviews, p.produtocanbuyalone, p.produtobuybuttontype, p.produtoregiaoid,
       p.regrapagtoid, p.freteregiaoid, p.dispoid, p.colorid, p.attributeid,
       p.produtonewfromdate, p.produtonewtodate, p.produtocomprimento,
       coalesce(d.dispotexto, '')::varchar(50) AS dispotexto, d.dispoobs,
       coalesce(r.produtoregiaodescr, '')::varchar(100) AS produtoregiaodescr, r.produtoregiaoaviso,
       coalesce(f.freteregiaodescricao, '')::varchar(100) AS freteregiaodescricao,
       coalesce(f.freteregiaomincompra, 0)::numeric(19,4) AS freteregiaomincompra,
       coalesce(f.freteregiaodataini, '1900-01-01')::timestamp(0) AS freteregiaodataini,
       coalesce(f.freteregiaodatafim, '1900-01-01')::timestamp(0) AS freteregiaodatafim,
       coalesce(f.freteregiaoicone, '')::varchar(50) AS freteregiaoicone,
       dp.departid, dp.departnome, dp.departnavigateurl,
       p.produtoedicaolimitada
FROM dbo.tb_produtos p
LEFT JOIN dbo.tb_produtos_disponibilidades d ON d.dispoid = p.dispoid
LEFT JOIN dbo.tb_produtos_regioes_entrega r ON r.produtoregiaoid = p.produtoregiaoid
LEFT JOIN dbo.tb_frete_regioes f ON f.freteregiaoid = p.freteregiaoid
LEFT JOIN LATERAL (
    SELECT dep.departid, dep.departnome, dep.departnavigateurl
    FROM dbo.tb_produtos_departamentos pd
    JOIN dbo.tb_departamentos dep ON dep.departid = pd.departid
    WHERE pd.produtoid = p.produtoid AND dep.departativo
    ORDER BY dep.departbreadcrumborder DESC, pd.produtodepid
    LIMIT 1) dp ON true
WHERE p.produtostatus;

-- Records one view of an existing product in Tb_Produtos_Consultas (one row a product a day); returns 0.
CREATE OR REPLACE FUNCTION dbo.nsp_produtoadicionaconsulta(produtoid integer) RETURNS integer
LANGUAGE plpgsql AS $$
DECLARE
    pid integer := produtoid;
    dia timestamp(0) := date_trunc('day', dbo.getdate());
BEGIN
    IF NOT EXISTS (SELECT 1 FROM dbo.tb_produtos p WHERE p.produtoid = pid) THEN
        RETURN 0;
    END IF;
    UPDATE dbo.tb_produtos_consultas c SET produtoconsultacount = c.produtoconsultacount + 1
    WHERE c.produtoid = pid AND c.produtoconsultaperiodo = dia;
    IF NOT FOUND THEN
        INSERT INTO dbo.tb_produtos_consultas (produtoid, produtoconsultaperiodo, produtoconsultacount, voa_version)
        VALUES (pid, dia, 1, 0);
    END IF;
    RETURN 0;
END $$;

-- Active products (a product and its variations) per price profile, with colour, attribute and smallest picture.
CREATE OR REPLACE VIEW dbo.nsvw_produtosvariacoes AS
SELECT p.produtoid, p.produtoparentid, p.produtosku, p.produtotipo, p.produtonome,
       p.produtoestoquemanager, p.produtoestoque, p.produtoestoqueminimo, p.produtoestoqueexibir,
       p.produtoindice, p.colorid,
       coalesce(c.colorname, '')::varchar(25) AS colorname,
       coalesce(c.colorhexa, '')::varchar(7) AS colorhexa,
       coalesce(c.coloricon, '')::varchar(50) AS coloricon,
       p.attributeid,
       coalesce(a.attributename, '')::varchar(50) AS attributename,
       coalesce(a.attributeicon, '')::varchar(50) AS attributeicon,
       m.mediatypeurl, m.produtomediafilename,
       pr.clienteperfilid, pr.precosemdesconto, pr.precocomdesconto,
       p.produtonewfromdate, p.produtonewtodate, p.produtoedicaolimitada, p.produtokeywords
FROM dbo.tb_produtos p
JOIN dbo.nsvw_produtosprecovigente pr ON pr.produtoid = p.produtoid
LEFT JOIN dbo.tb_produtos_colors c ON c.colorid = p.colorid
LEFT JOIN dbo.tb_produtos_attributes a ON a.attributeid = p.attributeid
LEFT JOIN LATERAL (
    SELECT mt.mediatypeurl, pm.produtomediafilename
    FROM dbo.tb_produtos_media pm
    JOIN dbo.tb_media_types mt ON mt.mediatypeid = pm.mediatypeid
    WHERE pm.produtoid = p.produtoid
    ORDER BY pm.mediatypeid, pm.produtomediaid
    LIMIT 1) m ON true
WHERE p.produtostatus;

-- A product's meta tags, one row per meta-tag type (robots flags and WAP headers of the type).
CREATE OR REPLACE VIEW dbo.nsvw_produtosmetatags AS
SELECT m.produtoid, m.produtometatitle, m.produtometadescr, m.produtometakeywords,
       t.metatagtypeid, t.metatagtypename, t.metatagtypeagentsignature, t.metatagtypespecialmetas,
       t.metatagtypeinsertindex, t.metatagtypeinsertnoindex, t.metatagtypeinsertfollow,
       t.metatagtypeinsertnofollow, t.metatagtypeinsertnoarchive, t.metatagtypeinsertnoodp,
       t.metatagtypeinsertnoydir, t.metatagtypeinsertnosnippet, t.metatagtypeagentheader,
       t.metatagtypewapheaders, t.metatagtypewapacceptcontenttype, t.metatagtypewappagedoctype
FROM dbo.tb_produtos_meta_tags m
JOIN dbo.tb_metatag_types t ON t.metatagtypeid = m.metatagtypeid;

-- A product's information tabs whose title is shown (produtoInfoTabExibir).
CREATE OR REPLACE VIEW dbo.nsvw_produtosinformacoes AS
SELECT i.produtoinfotabid, t.produtoinfotabname, i.produtoid, i.produtoinfocontent
FROM dbo.tb_produtos_informacoes i
JOIN dbo.tb_produtos_informacoes_titulos t ON t.produtoinfotabid = i.produtoinfotabid
WHERE t.produtoinfotabexibir;

-- The active departments a product is linked to, with their breadcrumb order.
CREATE OR REPLACE VIEW dbo.nsvw_produtoscategorias AS
SELECT pd.produtoid, d.departid, d.departnome, d.departnavigateurl, d.departnavigateurltarget,
       d.departbreadcrumborder
FROM dbo.tb_produtos_departamentos pd
JOIN dbo.tb_departamentos d ON d.departid = pd.departid
WHERE d.departativo;

-- Every media row of a product with its media type (product page and the images admin).
CREATE OR REPLACE VIEW dbo.nsmvw_produtosmedia AS
SELECT m.produtomediaid, m.produtoid, m.mediatypeid, t.mediatypename, t.mediatypeurl,
       m.produtomediafilename, m.produtomediaaccountid, m.produtomediaaccountkey, m.produtomediaaccountsite
FROM dbo.tb_produtos_media m
JOIN dbo.tb_media_types t ON t.mediatypeid = m.mediatypeid;

-- ---- reviews, tooltip, payment options (Produtos.vb) ----

-- Published reviews with the reviewer's name, nickname, city and state.
CREATE OR REPLACE VIEW dbo.nsvw_produtosavaliacoes AS
SELECT c.produtoid, c.clienteid, c.comments, c.rating, c.reviewdate,
       cl.clientenome, cl.clienteapelido, cl.clienteendcidade, cl.clienteenduf
FROM dbo.tb_produtos_comentarios c
JOIN dbo.tb_clientes cl ON cl.clienteid = c.clienteid
WHERE c.published;

-- Tooltip: an active product's picture, stock, availability and price, one row per price profile.
CREATE OR REPLACE VIEW dbo.nsvw_produtodetalhestooltip AS
SELECT p.produtoid, p.produtosku, p.produtonome, p.produtodescricao,
       coalesce(i.mediatypeurl, '')::varchar(300) AS mediatypeurl,
       coalesce(i.produtomediafilename, '')::varchar(300) AS produtomediafilename,
       p.produtoestoque, p.produtoestoqueminimo, p.produtobuybuttontype,
       pr.clienteperfilid, pr.precosemdesconto, pr.precocomdesconto, p.produtoestoquemanager,
       coalesce(d.dispotexto, '')::varchar(50) AS dispotexto
FROM dbo.tb_produtos p
JOIN dbo.nsvw_produtosprecovigente pr ON pr.produtoid = p.produtoid
LEFT JOIN dbo.nsvw_produtosimagempadrao i ON i.produtoid = p.produtoid
LEFT JOIN dbo.tb_produtos_disponibilidades d ON d.dispoid = p.dispoid
WHERE p.produtostatus;

-- Payment options of a rule for a price: active methods whose pagtoMinimo..pagtoMaximo hold it; precoTotal less discount%.
CREATE OR REPLACE FUNCTION dbo.nsp_selectformaspagamentoproduto(regrapagtoid integer, valorproduto numeric)
RETURNS TABLE (pagtoid integer, pagtonome varchar(50), regraparcminima numeric(19,4), regraparcsemjuros integer,
               regraparccomjuros integer, regraparctaxajuros numeric(19,4), regraparcdesconto numeric(19,4),
               precototal numeric(19,4))
LANGUAGE sql STABLE AS $$
    SELECT f.pagtoid, f.pagtonome, r.regraparcminima, r.regraparcsemjuros, r.regraparccomjuros,
           r.regraparctaxajuros, r.regraparcdesconto,
           round(nsp_selectformaspagamentoproduto.valorproduto * (1 - r.regraparcdesconto / 100), 4)::numeric(19,4)
    FROM dbo.tb_regras_parcelamento r
    JOIN dbo.tb_formas_pagto f ON f.pagtoid = r.pagtoid
    WHERE r.regrapagtoid = nsp_selectformaspagamentoproduto.regrapagtoid
      AND f.ativo AND f.pagtoativo <> 0
      AND nsp_selectformaspagamentoproduto.valorproduto BETWEEN f.pagtominimo AND f.pagtomaximo
    ORDER BY f.pagtoordenacao, f.pagtoid
$$;

-- ---- cross-selling ----

-- Also bought: active priced products in the same orders (cancelled items aside), most shared orders first, topItems.
CREATE OR REPLACE FUNCTION dbo.nsp_getalsopurchasedproducts(produtoid integer, clienteperfilid integer, topitems integer)
RETURNS TABLE (produtoid integer, produtosku varchar(25), produtonome varchar(150), clienteperfilid integer,
               precosemdesconto numeric(19,4), precocomdesconto numeric(19,4), mediatypeurl varchar(300),
               produtomediafilename varchar(300))
LANGUAGE sql STABLE AS $$
    SELECT p.produtoid, p.produtosku, p.produtonome, pr.clienteperfilid, pr.precosemdesconto, pr.precocomdesconto,
           i.mediatypeurl, i.produtomediafilename
    FROM (SELECT o.produtoid AS id, count(DISTINCT o.pedidoid) AS pedidos
          FROM dbo.tb_pedidos_itens s
          JOIN dbo.tb_pedidos_itens o ON o.pedidoid = s.pedidoid AND o.produtoid <> s.produtoid
          WHERE s.produtoid = nsp_getalsopurchasedproducts.produtoid
            AND NOT s.itempedidocancelado AND NOT o.itempedidocancelado
          GROUP BY o.produtoid) x
    JOIN dbo.tb_produtos p ON p.produtoid = x.id AND p.produtostatus
    JOIN dbo.nsvw_produtosprecovigente pr ON pr.produtoid = p.produtoid
                                         AND pr.clienteperfilid = nsp_getalsopurchasedproducts.clienteperfilid
    JOIN dbo.nsvw_produtosimagempadrao i ON i.produtoid = p.produtoid
    ORDER BY x.pedidos DESC, p.produtoid
    LIMIT greatest(coalesce(nsp_getalsopurchasedproducts.topitems, 0), 0)
$$;

-- ---- showcases (ProdutosLoja) ----

-- Best sellers: active main products flagged produtoMaisVendido, with their default picture.
CREATE OR REPLACE VIEW dbo.nsvw_produtosmaisvendidos AS
SELECT p.produtoid, p.produtosku, p.produtonome, i.mediatypeurl, i.produtomediafilename, p.produtourlseo
FROM dbo.tb_produtos p
JOIN dbo.nsvw_produtosimagempadrao i ON i.produtoid = p.produtoid
WHERE p.produtostatus AND p.produtomaisvendido AND p.produtoparentid IS NULL;

-- Highlights of the day: active main products flagged produtoDestaqueDia, with their default picture.
CREATE OR REPLACE VIEW dbo.nsvw_produtosdestaquedia AS
SELECT p.produtoid, p.produtosku, p.produtonome, i.mediatypeurl, i.produtomediafilename, p.produtourlseo
FROM dbo.tb_produtos p
JOIN dbo.nsvw_produtosimagempadrao i ON i.produtoid = p.produtoid
WHERE p.produtostatus AND p.produtodestaquedia AND p.produtoparentid IS NULL;

-- Showcase: active main products, one row per price profile and picture size.
CREATE OR REPLACE VIEW dbo.nsvw_produtosvitrine AS
SELECT produtoid, produtosku, produtonome, produtodescricao, mediatypeid, mediatypeurl, produtomediafilename,
       produtoindice, produtoestoque, produtoestoqueminimo, produtobuybuttontype, produtodatacad, produtourlseo,
       clienteperfilid, precosemdesconto, precocomdesconto, produtonewfromdate, produtonewtodate,
       freteregiaodescricao, freteregiaomincompra, freteregiaodataini, freteregiaodatafim, freteregiaoicone,
       freteregiaoid, produtoestoquemanager, produtoedicaolimitada, regrapagtoid, rating
FROM dbo.nsvw_produtoslistagem;

-- Random showcase: topQtd rows of a profile and picture size ordered by GetNewId; sold out only if exibirEsgotados.
CREATE OR REPLACE FUNCTION dbo.nsp_produtosvitrinerandom(topqtd integer, clienteperfilid integer, mediatypeid integer, exibiresgotados boolean)
RETURNS TABLE (produtoid integer, produtosku varchar(25), produtonome varchar(150), produtodescricao varchar(450),
               mediatypeid integer, mediatypeurl varchar(300), produtomediafilename varchar(300), produtoindice integer,
               produtoestoque integer, produtoestoqueminimo integer, produtobuybuttontype integer,
               produtodatacad timestamp(0), produtourlseo varchar(255), clienteperfilid integer,
               precosemdesconto numeric(19,4), precocomdesconto numeric(19,4), produtonewfromdate timestamp(0),
               produtonewtodate timestamp(0), freteregiaodescricao varchar(100), freteregiaomincompra numeric(19,4),
               freteregiaodataini timestamp(0), freteregiaodatafim timestamp(0), freteregiaoicone varchar(50),
               freteregiaoid integer, produtoestoquemanager boolean, produtoedicaolimitada boolean,
               regrapagtoid integer, rating numeric(19,4))
LANGUAGE sql VOLATILE AS $$
    SELECT v.produtoid, v.produtosku, v.produtonome, v.produtodescricao, v.mediatypeid, v.mediatypeurl,
           v.produtomediafilename, v.produtoindice, v.produtoestoque, v.produtoestoqueminimo, v.produtobuybuttontype,
           v.produtodatacad, v.produtourlseo, v.clienteperfilid, v.precosemdesconto, v.precocomdesconto,
           v.produtonewfromdate, v.produtonewtodate, v.freteregiaodescricao, v.freteregiaomincompra,
           v.freteregiaodataini, v.freteregiaodatafim, v.freteregiaoicone, v.freteregiaoid,
           v.produtoestoquemanager, v.produtoedicaolimitada, v.regrapagtoid, v.rating
    FROM dbo.nsvw_produtosvitrine v
    WHERE v.clienteperfilid = nsp_produtosvitrinerandom.clienteperfilid
      AND v.mediatypeid = nsp_produtosvitrinerandom.mediatypeid
      AND (coalesce(nsp_produtosvitrinerandom.exibiresgotados, true)
           OR NOT (v.produtoestoquemanager AND (v.produtoestoque <= 0 OR v.produtoestoque < v.produtoestoqueminimo)))
    ORDER BY dbo.getnewid()
    LIMIT greatest(coalesce(nsp_produtosvitrinerandom.topqtd, 0), 0)
$$;

-- ---- shelves and search (ProdutosPrateleira) ----

-- Shelf (and Sphinx source): listing rows per linked department, with keywords, active variations and their stock.
CREATE OR REPLACE VIEW dbo.nsvw_produtosprateleiras AS
SELECT l.produtoid, l.produtosku, l.produtonome, l.produtodescricao, pd.departid, l.mediatypeid, l.mediatypeurl,
       l.produtomediafilename, l.produtoindice, l.produtoestoque, l.produtoestoqueminimo, l.produtobuybuttontype,
       l.produtodatacad, l.produtourlseo, l.clienteperfilid, l.precosemdesconto, l.precocomdesconto,
       l.produtonewfromdate, l.produtonewtodate, l.freteregiaodescricao, l.freteregiaomincompra,
       l.freteregiaodataini, l.freteregiaodatafim, l.freteregiaoicone, l.freteregiaoid,
       l.produtoestoquemanager, l.produtoedicaolimitada, l.produtokeywords, l.regrapagtoid, l.rating,
       v.qtdvariacoes, v.estoquevariacoes
FROM dbo.nsvw_produtoslistagem l
JOIN dbo.tb_produtos_departamentos pd ON pd.produtoid = l.produtoid
CROSS JOIN LATERAL (
    SELECT count(*)::integer AS qtdvariacoes, coalesce(sum(c.produtoestoque), 0)::bigint AS estoquevariacoes
    FROM dbo.tb_produtos c
    WHERE c.produtoparentid = l.produtoid AND c.produtostatus) v;

-- Tag search: the listing rows of products carrying an approved tag, with the tag's name.
CREATE OR REPLACE VIEW dbo.nsvw_produtossearchbytag AS
SELECT l.produtoid, l.produtosku, t.tagname, l.produtonome, l.produtodescricao, l.mediatypeid, l.mediatypeurl,
       l.produtomediafilename, l.produtoindice, l.produtoestoque, l.produtoestoqueminimo, l.produtobuybuttontype,
       l.produtodatacad, l.produtourlseo, l.clienteperfilid, l.precosemdesconto, l.precocomdesconto,
       l.produtonewfromdate, l.produtonewtodate, l.freteregiaodescricao, l.freteregiaomincompra,
       l.freteregiaodataini, l.freteregiaodatafim, l.freteregiaoicone, l.freteregiaoid,
       l.produtoestoquemanager, l.produtoedicaolimitada, l.regrapagtoid
FROM dbo.nsvw_produtoslistagem l
JOIN dbo.tb_produtos_tagcloud t ON t.produtoid = l.produtoid AND t.tagaproved;

-- Tag search by tag id: as nsvw_ProdutosSearchByTag, with the tag's id.
CREATE OR REPLACE VIEW dbo.nsvw_produtossearchbytagid AS
SELECT l.produtoid, t.tagid, l.produtosku, l.produtonome, l.produtodescricao, l.mediatypeid, l.mediatypeurl,
       l.produtomediafilename, l.produtoindice, l.produtoestoque, l.produtoestoqueminimo, l.produtobuybuttontype,
       l.produtodatacad, l.produtourlseo, l.clienteperfilid, l.precosemdesconto, l.precocomdesconto,
       l.produtonewfromdate, l.produtonewtodate, l.freteregiaodescricao, l.freteregiaomincompra,
       l.freteregiaodataini, l.freteregiaodatafim, l.freteregiaoicone, l.freteregiaoid,
       l.produtoestoquemanager, l.produtoedicaolimitada, l.regrapagtoid, t.tagname
FROM dbo.nsvw_produtoslistagem l
JOIN dbo.tb_produtos_tagcloud t ON t.produtoid = l.produtoid AND t.tagaproved;

-- ---- tag cloud ----

-- A product's approved tags with their hits and the number of customers who gave each.
CREATE OR REPLACE VIEW dbo.nsvw_produtostagcloud AS
SELECT t.tagid, t.produtoid, t.tagname, t.taghits,
       (SELECT count(*)::integer FROM dbo.tb_produtos_tagcloud_clientes c WHERE c.tagid = t.tagid) AS countusers
FROM dbo.tb_produtos_tagcloud t
WHERE t.tagaproved;
