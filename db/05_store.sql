-- 05_store.sql: the store area's objects, in schema dbo:
-- the CEP table (no Dal class maps it) and nsp_Busca_Cep (CepConsulta.GetItem); the category views and procedure
-- (nsvw_Categorias, nsvw_CategoriasMenuFirstLevel, nsmsp_subcategorias_select, nsvw_ProductsCategories,
-- nsvw_ConfigPrateleiras); the CMS menus (nsvw_CMSpublicMenu, nsvw_CMSprivateMenu); the poll views
-- (nsvw_EnquetePerguntaRnd, nsvw_Enquete); the payment rule views (nsvw_RegrasPagamento, nsmvw_RegrasParcelamento).

-- Postcodes (CEP) with their address parts, one row a CEP of eight digits.
CREATE TABLE dbo.tb_cep (
    cep         char(8) NOT NULL,
    tipo        varchar(36),
    logradouro  varchar(100),
    complemento varchar(100),
    bairro      varchar(72),
    cidade      varchar(72) NOT NULL,
    uf          varchar(2) NOT NULL,
    CONSTRAINT tb_cep_pkey PRIMARY KEY (cep)
);

-- Looks up a CEP (digits only; '-' and '.' are dropped): returns 0 with the address parts in the OUTPUT
-- parameters, or 1 when the CEP is unknown (the OUTPUT parameters then keep the values passed in).
CREATE OR REPLACE FUNCTION dbo.nsp_busca_cep(dszipcode char(8),
    INOUT cep varchar(8), INOUT tipo varchar(36), INOUT logradouro varchar(100), INOUT complemento varchar(100),
    INOUT bairro varchar(72), INOUT cidade varchar(72), INOUT uf varchar(2), OUT return_value integer)
LANGUAGE plpgsql AS $$
DECLARE
    r dbo.tb_cep%ROWTYPE;
BEGIN
    SELECT * INTO r FROM dbo.tb_cep AS c WHERE c.cep = regexp_replace(dszipcode, '[^0-9]', '', 'g');
    IF NOT FOUND THEN
        return_value := 1;
        RETURN;
    END IF;
    cep := r.cep; tipo := r.tipo; logradouro := r.logradouro; complemento := r.complemento;
    bairro := r.bairro; cidade := r.cidade; uf := r.uf;
    return_value := 0;
END $$;

-- ---- categories (CategoriasMenu, CacheDataLinqHelper.ProductsCategoriesList, StoreConfig) ----

-- Every category, active or not, with the number of its active subcategories.
CREATE VIEW dbo.nsvw_categorias AS
SELECT d.departid, d.departparentid, d.departnome, d.departnavigateurl, d.departnavigateurltarget, d.departmenuexpanded,
       d.departloadchildwebservice, d.departleftnavbaronlychild, d.departleftnavbarshowtotal, d.departbreadcrumbshow,
       d.departbreadcrumborder, d.prateleiraid, d.departhtmlheader, d.departmetatitle, d.departmetadescription,
       d.departmetakeywords, d.departicone, d.departlogo, d.departativo, d.departshowposition,
       (SELECT count(*)::integer FROM dbo.tb_departamentos AS c WHERE c.departparentid = d.departid AND c.departativo) AS childrencount,
       d.departordenacao
FROM dbo.tb_departamentos AS d;

-- Active first-level categories (no parent) in menu order, the name followed by its number of active products.
CREATE VIEW dbo.nsvw_categoriasmenufirstlevel AS
SELECT d.departid, d.departparentid, d.departnome,
       (d.departnome || ' (' || (SELECT count(DISTINCT pd.produtoid) FROM dbo.tb_produtos_departamentos AS pd
            JOIN dbo.tb_produtos AS p ON p.produtoid = pd.produtoid AND p.produtostatus WHERE pd.departid = d.departid) || ')')::varchar(62) AS departnometotal,
       d.departnavigateurl, d.departordenacao, d.departloadchildwebservice, d.departleftnavbaronlychild,
       d.departleftnavbarshowtotal,
       (SELECT count(*)::integer FROM dbo.tb_departamentos AS c WHERE c.departparentid = d.departid AND c.departativo) AS childrencount,
       d.departshowposition, d.departnavigateurltarget, d.prateleiraid, d.departmenuexpanded, d.departhtmlheader,
       d.departmetatitle, d.departmetadescription, d.departmetakeywords, d.departicone, d.departlogo,
       d.departbreadcrumbshow, d.departbreadcrumborder, d.departativo
FROM dbo.tb_departamentos AS d
WHERE d.departativo AND coalesce(d.departparentid, 0) = 0
ORDER BY d.departordenacao, d.departnome;

-- Active subcategories of a category in menu order (NULL: the first level), with the product total and shelf name.
CREATE OR REPLACE FUNCTION dbo.nsmsp_subcategorias_select(departparentid integer)
RETURNS TABLE (departid integer, departparentid integer, departnome varchar(50), departnometotal varchar(62),
    departhtmlheader text, departmetatitle varchar(150), departmetadescription varchar(255), departmetakeywords varchar(350),
    departnavigateurl varchar(255), departmenuexpanded boolean, departordenacao integer, departicone varchar(50),
    departlogo varchar(50), departloadchildwebservice boolean, departleftnavbaronlychild boolean,
    departleftnavbarshowtotal boolean, departbreadcrumbshow boolean, departbreadcrumborder integer, prateleiraid integer,
    departativo boolean, childrencount integer, prateleiranome varchar(50), departnavigateurltarget varchar(15),
    departshowposition integer)
LANGUAGE sql STABLE AS $$
    SELECT d.departid, d.departparentid, d.departnome,
           (d.departnome || ' (' || (SELECT count(DISTINCT pd.produtoid) FROM dbo.tb_produtos_departamentos AS pd
                JOIN dbo.tb_produtos AS p ON p.produtoid = pd.produtoid AND p.produtostatus WHERE pd.departid = d.departid) || ')')::varchar(62),
           d.departhtmlheader, d.departmetatitle, d.departmetadescription, d.departmetakeywords, d.departnavigateurl,
           d.departmenuexpanded, d.departordenacao, d.departicone, d.departlogo, d.departloadchildwebservice,
           d.departleftnavbaronlychild, d.departleftnavbarshowtotal, d.departbreadcrumbshow, d.departbreadcrumborder,
           d.prateleiraid, d.departativo,
           (SELECT count(*)::integer FROM dbo.tb_departamentos AS c WHERE c.departparentid = d.departid AND c.departativo),
           s.prateleiranome, d.departnavigateurltarget, d.departshowposition
    FROM dbo.tb_departamentos AS d
    LEFT JOIN dbo.tb_prateleiras AS s ON s.prateleiraid = d.prateleiraid
    WHERE d.departativo AND coalesce(d.departparentid, 0) = coalesce(nsmsp_subcategorias_select.departparentid, 0)
    ORDER BY d.departordenacao, d.departnome
$$;

-- The active categories of each product.
CREATE VIEW dbo.nsvw_productscategories AS
SELECT pd.produtoid, d.departid, d.departparentid, d.departnome, d.departnavigateurl, d.departshortdescription,
       d.departlegend, d.departicone, d.departlogo
FROM dbo.tb_produtos_departamentos AS pd
JOIN dbo.tb_departamentos AS d ON d.departid = pd.departid
WHERE d.departativo;

-- The shelf settings each category's page uses.
CREATE VIEW dbo.nsvw_configprateleiras AS
SELECT d.departid, s.prateleiraid, s.prateleiraqtdprodutos, s.prateleiraqtdcolunas, s.prateleiratamfoto,
       s.prateleiraorderby, s.prateleiraexibiresgotados, s.prateleiracacheminutes, s.prateleirausercontrol
FROM dbo.tb_departamentos AS d
JOIN dbo.tb_prateleiras AS s ON s.prateleiraid = d.prateleiraid;

-- ---- CMS menus (CacheDataLinqHelper.CmsPublicMenuList / CmsPrivateMenuList) ----

-- Published pages open to everyone, in shown groups that are not restricted, in group and page order.
CREATE VIEW dbo.nsvw_cmspublicmenu AS
SELECT p.cmsid, p.cmsgrupoid, p.cmsnome, p.cmsexibiresquerda, p.cmsexibirrodape, p.cmsexibirfeed, p.cmsnavigateurl,
       p.cmsnavigateurltarget
FROM dbo.tb_cms_paginas AS p
JOIN dbo.tb_cms_grupos AS g ON g.cmsgrupoid = p.cmsgrupoid
WHERE p.cmspublicar AND g.cmsgrupoexibir AND NOT p.cmsacessorestrito AND NOT g.cmsgrupoacessorestrito
ORDER BY g.cmsgrupoindice, p.cmsindice;

-- Published pages of shown groups kept for signed-in customers (the page or its group restricted).
CREATE VIEW dbo.nsvw_cmsprivatemenu AS
SELECT p.cmsid, p.cmsgrupoid, p.cmsnome, p.cmsexibiresquerda, p.cmsexibirrodape, p.cmsexibirfeed, p.cmsnavigateurl,
       p.cmsnavigateurltarget
FROM dbo.tb_cms_paginas AS p
JOIN dbo.tb_cms_grupos AS g ON g.cmsgrupoid = p.cmsgrupoid
WHERE p.cmspublicar AND g.cmsgrupoexibir AND (p.cmsacessorestrito OR g.cmsgrupoacessorestrito)
ORDER BY g.cmsgrupoindice, p.cmsindice;

-- ---- polls (EnqueteManager.GetRandomSurveyFromCache) ----

-- One active question that has answers, picked at random on each read.
CREATE VIEW dbo.nsvw_enqueteperguntarnd AS
SELECT q.enqueteperguntaid, q.enqueteperguntatexto
FROM dbo.tb_enquete_perguntas AS q
WHERE q.enqueteperguntaativa AND EXISTS (SELECT 1 FROM dbo.tb_enquete_respostas AS r WHERE r.enqueteperguntaid = q.enqueteperguntaid)
ORDER BY random()
LIMIT 1;

-- The survey shown: the random active question, one row for each of its answers in answer order.
CREATE VIEW dbo.nsvw_enquete AS
SELECT q.enqueteperguntaid, q.enqueteperguntatexto, r.enqueterespostaid, r.enqueterespostatexto
FROM dbo.nsvw_enqueteperguntarnd AS q
JOIN dbo.tb_enquete_respostas AS r ON r.enqueteperguntaid = q.enqueteperguntaid
ORDER BY r.enqueterespostaindice, r.enqueterespostaid;

-- ---- payment rules (FormasPagtoManager.GetPaymentRulesList, CacheDataLinqHelper.RegrasParcelamentoViewList) ----

-- Each payment rule with its instalment terms for each payment method that is not removed (ativo).
CREATE VIEW dbo.nsvw_regraspagamento AS
SELECT r.regrapagtoid, r.regrapagtonome, r.regrapagtofaixaini, r.regrapagtofaixafim, r.regrapagtoprioridade,
       r.regrapagtodataini, r.regrapagtodatafim, t.regraparcsemjuros, t.regraparccomjuros, t.regraparctaxajuros,
       t.regraparcminima, t.regraparcdesconto, f.pagtonome, f.pagtominimo, f.pagtomaximo, f.pagtoid
FROM dbo.tb_regras_pagamento AS r
JOIN dbo.tb_regras_parcelamento AS t ON t.regrapagtoid = r.regrapagtoid
JOIN dbo.tb_formas_pagto AS f ON f.pagtoid = t.pagtoid
WHERE f.ativo;

-- Instalment terms offered in the store: those of payment methods that are there and switched on.
CREATE VIEW dbo.nsmvw_regrasparcelamento AS
SELECT t.regraparcid, t.regrapagtoid, f.pagtonome, t.regraparcsemjuros, t.regraparccomjuros, t.regraparctaxajuros,
       t.regraparcminima, t.regraparcdesconto
FROM dbo.tb_regras_parcelamento AS t
JOIN dbo.tb_formas_pagto AS f ON f.pagtoid = t.pagtoid
WHERE f.ativo AND f.pagtoativo <> 0;
